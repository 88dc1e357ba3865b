' Stand-in for the Infragistics.Win.UltraWinGrid namespace of the Infragistics WinForms controls:
' UltraGrid (a DataGridView), UltraCombo (a ComboBox) and the layout objects the program uses
' (DisplayLayout, Bands, Columns, Rows, ActiveRow, Selected.Rows and their enumerators).
' Written from the program's callers.
'
' UltraGrid.DataSource takes a DataSet (its first table), a DataTable or DataView, or a list of
' objects (each public readable property becomes a column). The grid copies the rows into its
' own cells; each row keeps its source item (ListObject), and a cell changed in the grid or
' through Cells(key).Value is written back to that item (DataRow column or settable property).
' After each binding InitializeLayout is raised; AfterRowActivate is raised whenever the active
' (current) row changes to a row. A column key that is not there throws. Rows are selected as
' whole rows, several at a time with Ctrl/Shift (Selected.Rows).

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AutoFitStyle
        None = 0
        ResizeAllColumns = 1
        ExtendLastColumn = 2
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit = 1
        EditAndSelectText = 2
        RowSelect = 3
        CellSelect = 4
    End Enum

    Public Enum Activation
        AllowEdit = 0
        ActivateOnly = 1
        NoEdit = 2
        Disabled = 3
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        [Select] = 1
        SortSingle = 2
        SortMulti = 3
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill = 1
    End Enum

    Public Enum ScrollStyle
        Deferred = 0
        Immediate = 1
    End Enum

    Public Enum ViewStyleBand
        Vertical = 0
        Horizontal = 1
        OutlookGroupBy = 2
    End Enum

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    ''' <summary>Pattern enumerator over a snapshot of items (MoveNext, Current).</summary>
    Public Class ListEnumerator(Of T)
        Implements IEnumerator
        Private ReadOnly _items As List(Of T)
        Private _pos As Integer = -1

        Friend Sub New(ByVal items As IEnumerable(Of T))
            _items = New List(Of T)(items)
        End Sub

        Public ReadOnly Property Current As T
            Get
                Return _items(_pos)
            End Get
        End Property

        Private ReadOnly Property CurrentObject As Object Implements IEnumerator.Current
            Get
                Return _items(_pos)
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _pos += 1
            Return _pos < _items.Count
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _pos = -1
        End Sub
    End Class

    Public Class ColumnEnumerator
        Inherits ListEnumerator(Of UltraGridColumn)
        Friend Sub New(ByVal items As IEnumerable(Of UltraGridColumn))
            MyBase.New(items)
        End Sub
    End Class

    Public Class BandEnumerator
        Inherits ListEnumerator(Of UltraGridBand)
        Friend Sub New(ByVal items As IEnumerable(Of UltraGridBand))
            MyBase.New(items)
        End Sub
    End Class

    Public Class RowEnumerator
        Inherits ListEnumerator(Of UltraGridRow)
        Friend Sub New(ByVal items As IEnumerable(Of UltraGridRow))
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

    ''' <summary>A column of a band; on a grid its settings reach the DataGridView column.</summary>
    Public Class UltraGridColumn
        Friend ReadOnly GridColumn As DataGridViewColumn
        Friend ReadOnly Prop As PropertyDescriptor
        Private _hidden As Boolean
        Private _width As Integer = 100
        Private _format As String = ""
        Private _activation As Activation = Activation.AllowEdit

        Friend Sub New(ByVal key As String, ByVal index As Integer, ByVal prop As PropertyDescriptor, ByVal gridColumn As DataGridViewColumn)
            Me.Key = key
            Me.Index = index
            Me.Prop = prop
            Me.GridColumn = gridColumn
            Header = New ColumnHeader(Me)
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Header As ColumnHeader
        Public Property CellClickAction As CellClickAction

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
                If GridColumn IsNot Nothing Then
                    GridColumn.Visible = Not value
                    UltraGridLayout.Refit(GridColumn.DataGridView)
                End If
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                If GridColumn IsNot Nothing Then
                    GridColumn.Width = value
                    UltraGridLayout.Refit(GridColumn.DataGridView)
                End If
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

        Public Property CellActivation As Activation
            Get
                Return _activation
            End Get
            Set(ByVal value As Activation)
                _activation = value
                If GridColumn IsNot Nothing Then GridColumn.ReadOnly = (value <> Activation.AllowEdit) OrElse (Prop IsNot Nothing AndAlso Prop.IsReadOnly)
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridColumn)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The column with this key; throws when there is none.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                For Each c As UltraGridColumn In Items
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New ArgumentException("Key not found: " & key, "key")
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return Items(index)
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Return Items.Exists(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetEnumerator() As ColumnEnumerator
            Return New ColumnEnumerator(Items)
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Columns As New ColumnsCollection
        Public ReadOnly Property Index As Integer
    End Class

    Public Class BandsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridBand) From {New UltraGridBand}

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return Items(index)
            End Get
        End Property

        Public Function GetEnumerator() As BandEnumerator
            Return New BandEnumerator(Items)
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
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
    ''' read-only, and RowSelectors shows or hides the row selector buttons; the rest is kept only.
    ''' </summary>
    Public Class UltraGridOverride
        Private ReadOnly _grid As DataGridView
        Private _cellClickAction As CellClickAction
        Private _rowSelectors As DefaultableBoolean

        Friend Sub New(ByVal grid As DataGridView)
            _grid = grid
        End Sub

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

    ''' <summary>The layout of a grid or combo: its bands and the settings the designers make.</summary>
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
        Public ReadOnly Property Appearances As New AppearancesCollection
        Public Property Appearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand

        ''' <summary>ResizeAllColumns fits the visible columns to the grid's width, in the ratio of their widths.</summary>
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

        ''' <summary>Reads the columns of a data source into band 0 (and the grid, if any); returns the rows.</summary>
        Friend Function LoadColumns(ByVal dataSource As Object) As IList
            Dim band As UltraGridBand = Bands(0)
            band.Columns.Items.Clear()
            Dim list As IList = DataBinding.ToList(dataSource)
            If list Is Nothing Then Return New ArrayList
            For Each p As PropertyDescriptor In DataBinding.ItemProperties(list)
                Dim gc As DataGridViewColumn = Nothing
                If _grid IsNot Nothing Then
                    Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                    If t Is GetType(Boolean) Then gc = New DataGridViewCheckBoxColumn Else gc = New DataGridViewTextBoxColumn
                    gc.Name = p.Name
                    gc.HeaderText = p.Name
                    gc.ValueType = t
                    gc.ReadOnly = p.IsReadOnly
                    gc.SortMode = DataGridViewColumnSortMode.Automatic
                    _grid.Columns.Add(gc)
                End If
                band.Columns.Items.Add(New UltraGridColumn(p.Name, band.Columns.Count, p, gc))
            Next
            Return list
        End Function
    End Class

    ''' <summary>Turns the data sources the program binds into a list and its item properties.</summary>
    Friend Module DataBinding
        Function ToList(ByVal source As Object) As IList
            If TypeOf source Is DataSet Then
                If CType(source, DataSet).Tables.Count = 0 Then Return Nothing
                source = CType(source, DataSet).Tables(0)
            End If
            If TypeOf source Is IListSource Then Return CType(source, IListSource).GetList()
            If TypeOf source Is IList Then Return CType(source, IList)
            If TypeOf source Is IEnumerable Then Return New ArrayList(CType(source, IEnumerable).Cast(Of Object)().ToArray())
            Return Nothing
        End Function

        Function ItemProperties(ByVal list As IList) As PropertyDescriptorCollection
            If TypeOf list Is ITypedList Then Return CType(list, ITypedList).GetItemProperties(Nothing)
            Dim itemType As Type = Nothing
            For Each i As Type In list.GetType().GetInterfaces()
                If i.IsGenericType AndAlso i.GetGenericTypeDefinition() Is GetType(IList(Of )) Then itemType = i.GetGenericArguments()(0)
            Next
            If (itemType Is Nothing OrElse itemType Is GetType(Object)) AndAlso list.Count > 0 Then itemType = list(0).GetType()
            If itemType Is Nothing Then Return New PropertyDescriptorCollection(Nothing)
            Return TypeDescriptor.GetProperties(itemType)
        End Function

        ''' <summary>Writes a value back to a row's source item (DataRowView or object).</summary>
        Sub WriteBack(ByVal item As Object, ByVal column As UltraGridColumn, ByVal value As Object)
            If item Is Nothing OrElse column.Prop Is Nothing Then Return
            If TypeOf item Is DataRowView Then
                CType(item, DataRowView).Row(column.Key) = If(value Is Nothing, DBNull.Value, value)
            ElseIf Not column.Prop.IsReadOnly Then
                Dim t As Type = If(Nullable.GetUnderlyingType(column.Prop.PropertyType), column.Prop.PropertyType)
                If IsDBNull(value) Then value = Nothing
                If value IsNot Nothing AndAlso Not t.IsInstanceOfType(value) Then value = Convert.ChangeType(value, t)
                column.Prop.SetValue(item, value)
            End If
        End Sub
    End Module

    Public Class UltraGridCell
        Private ReadOnly _row As DataGridViewRow
        Private ReadOnly _column As UltraGridColumn

        Friend Sub New(ByVal row As DataGridViewRow, ByVal column As UltraGridColumn)
            _row = row
            _column = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return _column
            End Get
        End Property

        ''' <summary>The cell's value; setting it also writes it to the row's source item.</summary>
        Public Property Value As Object
            Get
                Return _row.Cells(_column.GridColumn.Index).Value
            End Get
            Set(ByVal value As Object)
                _row.Cells(_column.GridColumn.Index).Value = value
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Convert.ToString(_row.Cells(_column.GridColumn.Index).FormattedValue)
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly _row As DataGridViewRow
        Private ReadOnly _columns As ColumnsCollection

        Friend Sub New(ByVal row As DataGridViewRow, ByVal columns As ColumnsCollection)
            _row = row
            _columns = columns
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Return New UltraGridCell(_row, _columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(_row, _columns(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _columns.Count
            End Get
        End Property
    End Class

    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly Row As DataGridViewRow

        Friend Sub New(ByVal grid As UltraGrid, ByVal row As DataGridViewRow)
            _grid = grid
            Me.Row = row
        End Sub

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return New CellsCollection(Row, _grid.DisplayLayout.Bands(0).Columns)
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
        Implements IEnumerable
        Private ReadOnly _grid As UltraGrid
        Private ReadOnly _rows As IList(Of DataGridViewRow)

        Friend Sub New(ByVal grid As UltraGrid, ByVal rows As IEnumerable(Of DataGridViewRow))
            _grid = grid
            _rows = rows.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return New UltraGridRow(_grid, _rows(index))
            End Get
        End Property

        Public Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(_rows.Select(Function(r) New UltraGridRow(_grid, r)))
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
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

        ''' <summary>The selected rows in row order, taken when read.</summary>
        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return New SelectedRowsCollection(_grid, _grid.BaseRows.Cast(Of DataGridViewRow)().Where(Function(r) r.Selected AndAlso r.Visible))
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

        ''' <summary>Reads DataSource again: columns, rows, then InitializeLayout.</summary>
        Public Sub DataBind()
            _binding = True
            Try
                CurrentCell = Nothing
                MyBase.Rows.Clear()
                MyBase.Columns.Clear()
                Dim list As IList = DisplayLayout.LoadColumns(_dataSource)
                Dim cols As List(Of UltraGridColumn) = DisplayLayout.Bands(0).Columns.Items
                For Each item As Object In list
                    Dim values(cols.Count - 1) As Object
                    For i As Integer = 0 To cols.Count - 1
                        values(i) = cols(i).Prop.GetValue(item)
                    Next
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

        Friend ReadOnly Property BaseRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Me, MyBase.Rows.Cast(Of DataGridViewRow)())
            End Get
        End Property

        ''' <summary>The current row; Nothing clears it.</summary>
        Public Property ActiveRow As UltraGridRow
            Get
                If CurrentCell Is Nothing Then Return Nothing
                Return New UltraGridRow(Me, MyBase.Rows(CurrentCell.RowIndex))
            End Get
            Set(ByVal value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                Else
                    For Each c As DataGridViewCell In value.Row.Cells
                        If c.Visible Then
                            CurrentCell = c
                            Exit For
                        End If
                    Next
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
            Dim row As DataGridViewRow = MyBase.Rows(e.RowIndex)
            DataBinding.WriteBack(row.Tag, DisplayLayout.Bands(0).Columns(e.ColumnIndex), row.Cells(e.ColumnIndex).Value)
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

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Nothing)
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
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

        ''' <summary>Binds the list again and raises InitializeLayout.</summary>
        Public Sub DataBind()
            Dim list As IList = DisplayLayout.LoadColumns(_dataSource)
            If _dataSource Is Nothing Then list = Nothing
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
            Finally
                _binding = False
            End Try
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
        End Sub

        ''' <summary>The value member of the selected row, or Nothing.</summary>
        Public Property Value As Object
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return SelectedValue
            End Get
            Set(ByVal value As Object)
                Dim index As Integer = -1
                If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                    For i As Integer = 0 To Items.Count - 1
                        Dim v As Object = FilterItemOnProperty(Items(i), ValueMember)
                        If Object.Equals(v, value) OrElse Convert.ToString(v) = Convert.ToString(value) Then
                            index = i
                            Exit For
                        End If
                    Next
                End If
                SelectedIndex = index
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
