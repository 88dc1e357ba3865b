' Stand-in for the Infragistics.Win namespace of the Infragistics WinForms controls: the
' Appearance object that the designers fill in, the enums they set, UIElementEventArgs, and
' KeyedList, the collection (by position or key) the stand-in's collections are built on.
' Written from the program's own callers only. An Appearance's back and fore colours (and a
' label's image) reach every control it is assigned to, at once; the rest is kept only.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum GradientStyle
        [Default]
        Vertical
        Horizontal
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum TextTrimming
        [Default]
        EllipsisCharacter
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        Solid
        Dotted
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
    End Enum

    Public Enum HeaderStyle
        [Default]
        WindowsXPCommand
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default]
    End Enum

    ''' <summary>Items by position or by key (a key that is not there throws).</summary>
    Public Class KeyedList(Of T)
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of T)
        Private ReadOnly _key As Func(Of T, String)
        Private ReadOnly _added As Action(Of T)

        Friend Sub New(ByVal key As Func(Of T, String), Optional ByVal added As Action(Of T) = Nothing)
            _key = key
            _added = added
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return Items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As T
            Get
                For Each i As T In Items
                    If String.Equals(_key(i), key, StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Throw New ArgumentException("Key not found: " & key, "key")
            End Get
        End Property

        Public Sub Add(ByVal item As T)
            Items.Add(item)
            If _added IsNot Nothing Then _added(item)
        End Sub

        Public Sub AddRange(ByVal items As T())
            For Each i As T In items
                Add(i)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>Raised with the element (control part) the mouse went over.</summary>
    Public Class UIElementEventArgs
        Inherits EventArgs
        Public Sub New(ByVal element As Object)
            Me.Element = element
        End Sub
        Public ReadOnly Property Element As Object
    End Class

    ''' <summary>
    ''' Look of a control part. BackColor and ForeColor (and Image, on a label) are pushed to the
    ''' controls it is assigned to (Owners) whenever they change; the rest is only kept.
    ''' </summary>
    Public Class Appearance
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Private _image As Object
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

        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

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
            If TypeOf c Is Label AndAlso Picture IsNot Nothing Then CType(c, Label).Image = Picture
        End Sub
    End Class

End Namespace
