' Stand-in for the Infragistics.Win.UltraWinExplorerBar namespace of the Infragistics WinForms
' controls: UltraExplorerBar, a navigation panel. It shows a header button for each visible group
' and, under the selected group's header, that group's visible items as buttons (large image
' above the text). Clicking a header selects its group; clicking an item raises ItemClick with
' the item (e.Item.Key). Written from the program's callers.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum UltraExplorerBarStyle
        ExplorerBar = 0
        Listbar = 1
        OutlookNavigationPane = 2
        Toolbox = 3
    End Enum

    Public Enum GroupStyle
        [Default] = 0
        LargeImages = 1
        SmallImages = 2
        LargeImagesWithText = 3
        SmallImagesWithText = 4
        LargeImagesWithTextBelow = 5
        ControlContainer = 6
    End Enum

    Public Enum ItemStyle
        [Default] = 0
        Button = 1
        StateButton = 2
        Label = 3
    End Enum

    Public Class ItemEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class

    Public Class ItemAppearances
        Public Property Appearance As New Appearance
        Public Property ActiveAppearance As New Appearance
    End Class

    Public Class UltraExplorerBarItemSettings
        Public ReadOnly Property AppearancesLarge As New ItemAppearances
        Public ReadOnly Property AppearancesSmall As New ItemAppearances
        Public Property ShowToolTips As DefaultableBoolean
        Public Property Style As ItemStyle
        Public Property UseDefaultImage As DefaultableBoolean
    End Class

    Public Class UltraExplorerBarGroupSettings
        Public Property Style As GroupStyle
    End Class

    Public Class UltraExplorerBarItem
        Private _text As String = ""
        Private _visible As Boolean = True
        Friend Group As UltraExplorerBarGroup

        Public Property Key As String = ""
        Public Property ToolTipText As String = ""
        Public ReadOnly Property Settings As New UltraExplorerBarItemSettings

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If Group IsNot Nothing AndAlso Group.Bar IsNot Nothing Then Group.Bar.Rebuild()
        End Sub
    End Class

    Public Class UltraExplorerBarItemsCollection
        Implements IEnumerable
        Private ReadOnly _group As UltraExplorerBarGroup
        Private ReadOnly _items As New List(Of UltraExplorerBarItem)

        Friend Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Public Sub Add(ByVal item As UltraExplorerBarItem)
            item.Group = _group
            _items.Add(item)
            If _group.Bar IsNot Nothing Then _group.Bar.Rebuild()
        End Sub

        Public Sub AddRange(ByVal items As UltraExplorerBarItem())
            For Each i As UltraExplorerBarItem In items
                Add(i)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraExplorerBarItem
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraExplorerBarItem
            Get
                Dim found As UltraExplorerBarItem = _items.Find(Function(i) i.Key = key)
                If found Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return found
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class UltraExplorerBarGroup
        Private _text As String = ""
        Private _visible As Boolean = True
        Friend Bar As UltraExplorerBar
        Friend IsSelected As Boolean

        Public Sub New()
            Items = New UltraExplorerBarItemsCollection(Me)
        End Sub

        Public Property Key As String = ""
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
        Public ReadOnly Property ItemSettings As New UltraExplorerBarItemSettings

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If Bar IsNot Nothing Then Bar.Rebuild()
            End Set
        End Property

        ''' <summary>False hides the group's header and items.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If Bar IsNot Nothing Then Bar.Rebuild()
            End Set
        End Property

        ''' <summary>The selected group shows its items; selecting one unselects the others.</summary>
        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Bar IsNot Nothing Then
                    For Each g As UltraExplorerBarGroup In Bar.Groups
                        g.IsSelected = False
                    Next
                End If
                IsSelected = value
                If Bar IsNot Nothing Then Bar.Rebuild()
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Implements IEnumerable
        Private ReadOnly _bar As UltraExplorerBar
        Private ReadOnly _groups As New List(Of UltraExplorerBarGroup)

        Friend Sub New(ByVal bar As UltraExplorerBar)
            _bar = bar
        End Sub

        Public Sub Add(ByVal group As UltraExplorerBarGroup)
            group.Bar = _bar
            _groups.Add(group)
            _bar.Rebuild()
        End Sub

        Public Sub AddRange(ByVal groups As UltraExplorerBarGroup())
            For Each g As UltraExplorerBarGroup In groups
                Add(g)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _groups.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraExplorerBarGroup
            Get
                Return _groups(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraExplorerBarGroup
            Get
                Dim found As UltraExplorerBarGroup = _groups.Find(Function(g) g.Key = key)
                If found Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return found
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _groups.GetEnumerator()
        End Function
    End Class

    Public Class UltraExplorerBar
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _tips As New ToolTip
        Private _initializing As Boolean
        Private _pending As Boolean

        Public Event ItemClick As EventHandler(Of ItemEventArgs)

        Public Sub New()
            Groups = New UltraExplorerBarGroupsCollection(Me)
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public ReadOnly Property GroupSettings As New UltraExplorerBarGroupSettings
        Public Property ImageSizeLarge As Size = New Size(32, 32)
        Public Property Style As UltraExplorerBarStyle
        Public Property UseOsThemes As DefaultableBoolean

        ''' <summary>The group whose items show: the selected visible one, else the first visible one.</summary>
        Private Function ShownGroup() As UltraExplorerBarGroup
            Dim first As UltraExplorerBarGroup = Nothing
            For Each g As UltraExplorerBarGroup In Groups
                If g.Visible AndAlso g.IsSelected Then Return g
                If g.Visible AndAlso first Is Nothing Then first = g
            Next
            Return first
        End Function

        ''' <summary>
        ''' Lays the header and item buttons out again; once shown, after the current event (a
        ''' click handler may change the groups while its button is still in use).
        ''' </summary>
        Friend Sub Rebuild()
            If _initializing Then Return
            If Not IsHandleCreated Then
                DoRebuild()
            ElseIf Not _pending Then
                _pending = True
                BeginInvoke(New MethodInvoker(AddressOf DoRebuild))
            End If
        End Sub

        Private Sub DoRebuild()
            _pending = False
            If IsDisposed Then Return
            SuspendLayout()
            For Each c As Control In Controls.Cast(Of Control)().ToArray()
                Dim img As Image = CType(c, Button).Image
                c.Dispose()
                If img IsNot Nothing Then img.Dispose()
            Next
            _tips.RemoveAll()
            Dim shown As UltraExplorerBarGroup = ShownGroup()
            Dim width As Integer = ClientSize.Width - If(VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)
            Dim y As Integer = 0
            For Each g As UltraExplorerBarGroup In Groups
                If Not g.Visible Then Continue For
                Dim group As UltraExplorerBarGroup = g
                Dim header As New Button With {.Text = g.Text, .Name = "Group_" & g.Key, .Location = New Point(0, y),
                    .Size = New Size(width, 26), .FlatStyle = FlatStyle.Flat, .BackColor = SystemColors.ControlDark,
                    .ForeColor = SystemColors.ControlLightLight, .Font = New Font(Font, FontStyle.Bold),
                    .TextAlign = ContentAlignment.MiddleLeft}
                AddHandler header.Click, Sub() group.Selected = True
                Controls.Add(header)
                y += header.Height
                If g IsNot shown Then Continue For
                For Each it As UltraExplorerBarItem In g.Items
                    If Not it.Visible Then Continue For
                    Dim item As UltraExplorerBarItem = it
                    Dim b As New Button With {.Text = it.Text, .Name = "Item_" & it.Key, .Location = New Point(0, y),
                        .FlatStyle = FlatStyle.Flat, .BackColor = BackColor}
                    b.FlatAppearance.BorderSize = 0
                    Dim pic As Image = it.Settings.AppearancesLarge.Appearance.Picture
                    If pic Is Nothing Then pic = g.ItemSettings.AppearancesLarge.Appearance.Picture
                    If pic IsNot Nothing Then
                        b.Image = New Bitmap(pic, ImageSizeLarge)
                        b.TextImageRelation = TextImageRelation.ImageAboveText
                        b.Size = New Size(width, ImageSizeLarge.Height + 26)
                    Else
                        b.Size = New Size(width, 28)
                    End If
                    If it.ToolTipText <> "" Then _tips.SetToolTip(b, it.ToolTipText)
                    AddHandler b.Click, Sub() RaiseEvent ItemClick(Me, New ItemEventArgs(item))
                    Controls.Add(b)
                    y += b.Height
                Next
            Next
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
            MyBase.OnResize(eventargs)
            Rebuild()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub
    End Class

End Namespace
