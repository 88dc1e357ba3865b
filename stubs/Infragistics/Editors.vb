' Stand-in for the Infragistics.Win.UltraWinEditors namespace of the Infragistics WinForms
' controls: UltraTextEditor (a TextBox whose Appearance colours reach it at once, so a field
' marked red shows red) and UltraDateTimeEditor (a DateTimePicker with Value as Object, DateTime
' as Date and FormatString). Written from the program's callers.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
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

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize

        ''' <summary>The chosen date as an Object (a Date); a Date or a date text sets it.</summary>
        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then Return
                MyBase.Value = CDate(value)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                MyBase.Value = value
            End Set
        End Property

        ''' <summary>A .NET date format string, e.g. "ddd, dd MMMM yyyy".</summary>
        Public Property FormatString As String
            Get
                Return CustomFormat
            End Get
            Set(ByVal value As String)
                CustomFormat = value
                Format = If(String.IsNullOrEmpty(value), DateTimePickerFormat.Short, DateTimePickerFormat.Custom)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
