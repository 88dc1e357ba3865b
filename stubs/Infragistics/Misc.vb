' Stand-in for the Infragistics.Win.Misc namespace of the Infragistics WinForms controls:
' UltraGroupBox, UltraButton and UltraLabel (the plain WinForms control underneath; the label
' has an Appearance), and UltraDesktopAlert. Its Show(caption, text) opens a small topmost window
' at the bottom right of the screen: caption and close (X) button, the text as a link
' (DesktopAlertLinkClicked), a button per AlertButtons entry (AlertButtonClicked) and, when
' DropDownButtonVisible is True, a drop-down button (DropDownButtonClicked); MouseEnterElement is
' raised when the mouse enters it. With AutoClose it closes after AutoCloseDelay ms unless the
' mouse is over it. Written from the program's callers.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.Misc

    ''' <summary>
    ''' UltraGroupBox derives from the WinForms GroupBox in this stub, so it has all GroupBox
    ''' members and passes TypeOf checks for GroupBox, unlike Infragistics, where UltraGroupBox is
    ''' not a GroupBox subclass.
    ''' </summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' UltraButton derives from the WinForms Button in this stub, so Button members and TypeOf
    ''' checks for Button apply to it, unlike Infragistics, where UltraButton is not a Button
    ''' subclass.
    ''' </summary>
    Public Class UltraButton
        Inherits Button
    End Class

    ''' <summary>
    ''' UltraLabel derives from the WinForms Label in this stub, so Label members and TypeOf checks
    ''' for Label apply to it, unlike Infragistics, where UltraLabel is not a Label subclass.
    ''' </summary>
    Public Class UltraLabel
        Inherits Label
        Private _appearance As Appearance

        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = Infragistics.Win.Appearance.Link(Nothing, Nothing, Me)
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = Infragistics.Win.Appearance.Link(_appearance, value, Me)
            End Set
        End Property
    End Class

    ''' <summary>A button shown on the alert window; its click raises AlertButtonClicked.</summary>
    Public Class UltraDesktopAlertButton
        Public Property Key As String = ""
        Public Property ToolTipText As String = ""
        Public Property Appearance As New Appearance
    End Class

    ''' <summary>One open alert window, as Show returns it.</summary>
    Public Class UltraDesktopAlertWindowInfo
        Friend Sub New(ByVal window As Form)
            _window = window
        End Sub
        Private ReadOnly _window As Form

        Public ReadOnly Property DesktopAlertWindow As Form
            Get
                Return _window
            End Get
        End Property

        Public Sub Close()
            If Not _window.IsDisposed Then _window.Close()
        End Sub
    End Class

    Public Class DesktopAlertLinkClickedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal windowInfo As UltraDesktopAlertWindowInfo)
            Me.WindowInfo = windowInfo
        End Sub
        Public ReadOnly Property WindowInfo As UltraDesktopAlertWindowInfo
    End Class

    Public Class AlertButtonClickedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As UltraDesktopAlertButton, ByVal windowInfo As UltraDesktopAlertWindowInfo)
            Me.Button = button
            Me.WindowInfo = windowInfo
        End Sub
        Public ReadOnly Property Button As UltraDesktopAlertButton
        Public ReadOnly Property WindowInfo As UltraDesktopAlertWindowInfo
    End Class

    Public Class DropDownButtonClickedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal buttonScreenRect As Rectangle, ByVal windowInfo As UltraDesktopAlertWindowInfo)
            Me.ButtonScreenRect = buttonScreenRect
            Me.WindowInfo = windowInfo
        End Sub
        Public ReadOnly Property ButtonScreenRect As Rectangle
        Public ReadOnly Property WindowInfo As UltraDesktopAlertWindowInfo
    End Class

    Public Class UltraDesktopAlert
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property AlertButtons As New KeyedList(Of UltraDesktopAlertButton)(Function(b) b.Key)
        Public Property AllowMove As DefaultableBoolean
        Public Property AutoClose As DefaultableBoolean = DefaultableBoolean.True
        Public Property AutoCloseDelay As Integer = 5000
        Public Property ButtonImageSize As Size = New Size(16, 16)
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property DropDownButtonVisible As DefaultableBoolean

        Public Event DesktopAlertLinkClicked As EventHandler(Of DesktopAlertLinkClickedEventArgs)
        Public Event AlertButtonClicked As EventHandler(Of AlertButtonClickedEventArgs)
        Public Event DropDownButtonClicked As EventHandler(Of DropDownButtonClickedEventArgs)
        Public Event MouseEnterElement As EventHandler(Of UIElementEventArgs)

        Public Function Show(ByVal caption As String, ByVal text As String) As UltraDesktopAlertWindowInfo
            Dim win As New Form With {.FormBorderStyle = FormBorderStyle.None, .TopMost = True, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.Manual, .BackColor = SystemColors.Info}
            Dim info As New UltraDesktopAlertWindowInfo(win)
            Dim tips As New ToolTip

            Dim lblCaption As New Label With {.Text = caption, .Location = New Point(8, 6), .Size = New Size(250, 20),
                .Font = New Font(win.Font, FontStyle.Bold), .Name = "Caption"}
            Dim btnClose As New Button With {.Text = "X", .Location = New Point(270, 4), .Size = New Size(24, 22),
                .FlatStyle = FlatStyle.Flat, .Name = "Close"}
            AddHandler btnClose.Click, Sub() win.Close()
            Dim lnkText As New LinkLabel With {.Text = text, .Location = New Point(8, 32), .Size = New Size(284, 36),
                .Name = "Text"}
            AddHandler lnkText.LinkClicked, Sub() RaiseEvent DesktopAlertLinkClicked(Me, New DesktopAlertLinkClickedEventArgs(info))
            win.Controls.AddRange(New Control() {lblCaption, btnClose, lnkText})

            Dim x As Integer = 8
            Dim h As Integer = Math.Max(ButtonImageSize.Height + 8, 30)
            For Each ab As UltraDesktopAlertButton In AlertButtons
                Dim alertButton As UltraDesktopAlertButton = ab
                Dim b As New Button With {.Location = New Point(x, 76), .Name = ab.Key}
                Dim pic As Image = ab.Appearance.Picture
                If pic IsNot Nothing Then
                    b.Image = New Bitmap(pic, ButtonImageSize)
                    b.Size = New Size(ButtonImageSize.Width + 8, h)
                Else
                    b.Text = If(ab.ToolTipText <> "", ab.ToolTipText, ab.Key)
                    b.Size = New Size(120, h)
                End If
                tips.SetToolTip(b, ab.ToolTipText)
                AddHandler b.Click, Sub() RaiseEvent AlertButtonClicked(Me, New AlertButtonClickedEventArgs(alertButton, info))
                win.Controls.Add(b)
                x += b.Width + 4
            Next
            If DropDownButtonVisible = DefaultableBoolean.True Then
                Dim dd As New Button With {.Text = "v", .Location = New Point(x, 76), .Size = New Size(30, h), .Name = "DropDown"}
                tips.SetToolTip(dd, "Options")
                AddHandler dd.Click, Sub() RaiseEvent DropDownButtonClicked(Me, New DropDownButtonClickedEventArgs(dd.RectangleToScreen(dd.ClientRectangle), info))
                win.Controls.Add(dd)
            End If
            win.ClientSize = New Size(300, 76 + h + 8)

            AddHandler win.MouseEnter, Sub() RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(win))
            For Each c As Control In win.Controls
                Dim part As Control = c
                AddHandler c.MouseEnter, Sub() RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(part))
            Next

            If AutoClose <> DefaultableBoolean.False AndAlso AutoCloseDelay > 0 Then
                Dim t As New Timer With {.Interval = AutoCloseDelay}
                AddHandler t.Tick, Sub()
                                       If win.IsDisposed Then
                                           t.Dispose()
                                       ElseIf Not win.Bounds.Contains(Control.MousePosition) Then
                                           t.Dispose()
                                           win.Close()
                                       End If
                                   End Sub
                t.Start()
            End If
            AddHandler win.FormClosed, Sub() tips.Dispose()

            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            win.Location = New Point(area.Right - win.Width - 8, area.Bottom - win.Height - 8)
            win.Show()
            Return info
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
