' Stand-in for the Infragistics.Win.UltraWinExplorerBar namespace of the Infragistics WinForms
' controls: UltraExplorerBar, a navigation panel. It shows a header button for each visible group
' and, under the selected group's header, that group's visible items as buttons (large image
' above the text). Clicking a header selects its group; clicking an item raises ItemClick with
' the item (e.Item.Key). Written from the program's callers.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum UltraExplorerBarStyle
        ExplorerBar
        Listbar
    End Enum

    Public Enum GroupStyle
        [Default]
    End Enum

    Public Enum ItemStyle
        [Default]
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
        ''' <summary>
        ''' ShowToolTips, Style and UseDefaultImage are kept only, and AppearancesSmall and
        ''' ActiveAppearance are never read. An item always takes the large picture, and its tooltip
        ''' shows whenever ToolTipText is not empty.
        ''' </summary>
        Public Property ShowToolTips As DefaultableBoolean
        Public Property Style As ItemStyle
        Public Property UseDefaultImage As DefaultableBoolean
    End Class

    Public Class UltraExplorerBarGroupSettings
        ''' <summary>
        ''' The group style is kept only and changes nothing on screen.
        ''' </summary>
        Public Property Style As GroupStyle
    End Class

    ''' <summary>An item; its settings are read when the bar lays its buttons out.</summary>
    Public Class UltraExplorerBarItem
        Public Property Key As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property ToolTipText As String = ""
        Public ReadOnly Property Settings As New UltraExplorerBarItemSettings
    End Class

    Public Class UltraExplorerBarGroup
        Private _visible As Boolean = True
        Friend Bar As UltraExplorerBar
        Friend IsSelected As Boolean

        Public Property Key As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Items As New KeyedList(Of UltraExplorerBarItem)(Function(i) i.Key)
        Public ReadOnly Property ItemSettings As New UltraExplorerBarItemSettings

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

    Public Class UltraExplorerBar
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _tips As New ToolTip
        Private _initializing As Boolean
        Private _pending As Boolean

        Public Event ItemClick As EventHandler(Of ItemEventArgs)

        Public Sub New()
            Groups = New KeyedList(Of UltraExplorerBarGroup)(Function(g) g.Key, Sub(g)
                                                                                  g.Bar = Me
                                                                                  Rebuild()
                                                                              End Sub)
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Groups As KeyedList(Of UltraExplorerBarGroup)
        Public ReadOnly Property GroupSettings As New UltraExplorerBarGroupSettings
        Public Property ImageSizeLarge As Size = New Size(32, 32)
        ''' <summary>
        ''' Style is kept only. This bar always shows the items of one group at a time, under that
        ''' group's header. The real UltraExplorerBar does this only in the Listbar style; in the
        ''' ExplorerBar style it lets each group expand or collapse on its own.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle
        ''' <summary>
        ''' UseOsThemes is kept only: the header and item buttons are always flat and drawn in
        ''' system colours.
        ''' </summary>
        Public Property UseOsThemes As DefaultableBoolean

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
