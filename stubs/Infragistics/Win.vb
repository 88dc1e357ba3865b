' Stand-in for the Infragistics.Win namespace of the Infragistics WinForms controls: the
' Appearance object that the designers fill in, the enums they set and UIElementEventArgs.
' Written from the program's own callers only. An Appearance's colours, image and horizontal
' alignment reach every control it is assigned to, at once; the other settings are kept only.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None = 1
        Vertical = 2
        Horizontal = 3
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
        Client = 2
        Form = 3
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        Solid = 2
        Dotted = 3
        Dashed = 4
        Inset = 5
        Raised = 6
    End Enum

    Public Enum UIElementButtonStyle
        [Default] = 0
        Flat = 1
        Button = 2
        Button3D = 3
        Borderless = 4
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        Standard = 1
        WindowsXPCommand = 2
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default] = 0
        Standard = 1
        Office2007 = 2
    End Enum

    ''' <summary>Raised with the element (control part) the mouse went over.</summary>
    Public Class UIElementEventArgs
        Inherits EventArgs
        Public Sub New(ByVal element As Object)
            Me.Element = element
        End Sub
        Public ReadOnly Property Element As Object
    End Class

    ''' <summary>
    ''' Look of a control part. BackColor, ForeColor, Image and TextHAlign are pushed to the
    ''' controls it is assigned to (see Owners); the gradient, border and trimming settings are
    ''' only kept.
    ''' </summary>
    Public Class Appearance
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Private _image As Object
        Private _textHAlign As HAlign = HAlign.Default
        Friend ReadOnly Owners As New List(Of Control)

        Public Sub New()
        End Sub

        Public Sub New(ByVal id As Integer)
            Me.ID = id
        End Sub

        Public Property ID As Integer
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BorderColor As Color
        Public Property BorderColor3DBase As Color
        Public Property TextTrimming As TextTrimming

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                ApplyAll()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                ApplyAll()
            End Set
        End Property

        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(ByVal value As Object)
                _image = value
                ApplyAll()
            End Set
        End Property

        Public Property TextHAlign As HAlign
            Get
                Return _textHAlign
            End Get
            Set(ByVal value As HAlign)
                _textHAlign = value
                ApplyAll()
            End Set
        End Property

        Public Property TextHAlignAsString As String
            Get
                Return _textHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        ''' <summary>The Image as a picture, or Nothing.</summary>
        Friend ReadOnly Property Picture As Image
            Get
                Return TryCast(_image, Image)
            End Get
        End Property

        ''' <summary>Moves a control from its old appearance to a new one and applies the new one.</summary>
        Friend Shared Function Link(ByVal old As Appearance, ByVal value As Appearance, ByVal owner As Control) As Appearance
            If old IsNot Nothing Then old.Owners.Remove(owner)
            If value Is Nothing Then value = New Appearance
            value.Owners.Add(owner)
            value.ApplyTo(owner)
            Return value
        End Function

        Private Sub ApplyAll()
            For Each c As Control In Owners.ToArray()
                ApplyTo(c)
            Next
        End Sub

        Friend Sub ApplyTo(ByVal c As Control)
            c.BackColor = _backColor
            c.ForeColor = _foreColor
            Dim align As ContentAlignment = ContentAlignment.MiddleLeft
            If _textHAlign = HAlign.Center Then align = ContentAlignment.MiddleCenter
            If _textHAlign = HAlign.Right Then align = ContentAlignment.MiddleRight
            If TypeOf c Is Label Then
                If Picture IsNot Nothing Then CType(c, Label).Image = Picture
                If _textHAlign <> HAlign.Default Then CType(c, Label).TextAlign = align
            ElseIf TypeOf c Is ButtonBase Then
                If Picture IsNot Nothing Then CType(c, ButtonBase).Image = Picture
                If _textHAlign <> HAlign.Default Then CType(c, ButtonBase).TextAlign = align
            ElseIf TypeOf c Is TextBox AndAlso _textHAlign <> HAlign.Default Then
                CType(c, TextBox).TextAlign = CType([Enum].Parse(GetType(HorizontalAlignment), _textHAlign.ToString()), HorizontalAlignment)
            End If
        End Sub
    End Class

    ''' <summary>The list of shared appearances a layout keeps.</summary>
    Public Class AppearancesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Appearance)
    End Class

End Namespace
