' Stand-in for the Infragistics.Win.UltraWinToolbars namespace of the Infragistics WinForms
' controls: UltraToolbarsManager with its Tools (ButtonTool, PopupMenuTool) and the dock areas
' the designer creates (empty controls docked at their edge). PopupMenuTool.ShowPopup shows a
' context menu of its tools' captions, a separator before each tool whose
' InstanceProps.IsFirstInGroup is set, and a click raises the manager's ToolClick with that tool
' (e.Tool.Key). Written from the program's callers.

Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum MenuAnimationStyle
        [Default]
    End Enum

    Public Class SharedProps
        Public Property Caption As String = ""
    End Class

    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
    End Class

    Public MustInherit Class ToolBase
        Friend Manager As UltraToolbarsManager

        Protected Sub New(ByVal key As String)
            Me.Key = key
            SharedProps = New SharedProps With {.Caption = key}
        End Sub

        Public ReadOnly Property Key As String
        Public Property SharedProps As SharedProps
        Public ReadOnly Property InstanceProps As New InstanceProps
    End Class

    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class ToolsCollection
        Inherits KeyedList(Of ToolBase)
        Private ReadOnly _manager As Func(Of UltraToolbarsManager)

        Friend Sub New(ByVal manager As Func(Of UltraToolbarsManager))
            MyBase.New(Function(t) t.Key, Sub(t) t.Manager = manager())
            _manager = manager
        End Sub

        ''' <summary>Adds instances of the manager's tools with these keys (in a menu).</summary>
        Public Sub AddToolRange(ByVal keys As String())
            For Each key As String In keys
                Add(New ButtonTool(key) With {.SharedProps = _manager().Tools(key).SharedProps})
            Next
        End Sub
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            Tools = New ToolsCollection(Function() Manager)
        End Sub

        Public ReadOnly Property Tools As ToolsCollection

        ''' <summary>Shows the menu at a screen point; owner is the window it belongs to.</summary>
        Public Sub ShowPopup(ByVal location As Point, ByVal owner As Control)
            Dim menu As New ContextMenuStrip
            For Each t As ToolBase In Tools
                Dim tool As ToolBase = t
                If t.InstanceProps.IsFirstInGroup AndAlso menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                Dim mi As New ToolStripMenuItem(t.SharedProps.Caption) With {.Name = t.Key}
                AddHandler mi.Click, Sub()
                                         menu.Close()
                                         tool.Manager.OnToolClick(New ToolClickEventArgs(tool))
                                     End Sub
                menu.Items.Add(mi)
            Next
            AddHandler menu.Closed, Sub() menu.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(location)
        End Sub
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal tool As ToolBase)
            Me.Tool = tool
        End Sub
        Public ReadOnly Property Tool As ToolBase
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
            Tools = New ToolsCollection(Function() Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Tools As ToolsCollection
        Public Property DesignerFlags As Integer
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public Property MenuAnimationStyle As MenuAnimationStyle

        Public Event ToolClick As EventHandler(Of ToolClickEventArgs)

        Friend Sub OnToolClick(ByVal e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An edge of the form where toolbars would dock: docked there, empty.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Control
        Private _position As DockedPosition

        Public Property ToolbarsManager As UltraToolbarsManager

        Public Property DockedPosition As DockedPosition
            Get
                Return _position
            End Get
            Set(ByVal value As DockedPosition)
                _position = value
                Dock = CType([Enum].Parse(GetType(DockStyle), value.ToString()), DockStyle)
            End Set
        End Property
    End Class

End Namespace
