' Stand-in for the commercial spreadsheet grid control, written for this program from its calls.
' Cell types: they decide how a column's cells are drawn and edited.

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Characters a text cell accepts. Stored only: the editor does not filter by it.</summary>
    Public Enum CharacterSet
        Ascii = 0
        Alpha = 1
        AlphaNumeric = 2
        Numeric = 3
    End Enum

    ''' <summary>Common base of the cell types; a column without one behaves like a plain text cell.</summary>
    Public MustInherit Class CellTypeBase
        ''' <summary>Text drawn in the cell for a value.</summary>
        Friend Overridable Function DisplayText(value As Object) As String
            Return FarPoint.Win.Spread.SheetView.ValueToText(value)
        End Function
    End Class

    ''' <summary>Free text; MaxLength (0 = no limit) caps what the in-place editor accepts.</summary>
    Public Class TextCellType
        Inherits CellTypeBase
        Public Property CharacterSet As CharacterSet = CharacterSet.Ascii
        Public Property MaxLength As Integer = 0
    End Class

    ''' <summary>
    ''' Numbers. The display rounds numeric values to DecimalPlaces; user edits are parsed as Double,
    ''' clamped to MinimumValue..MaximumValue and rounded. Values set by code are stored as given.
    ''' </summary>
    Public Class NumberCellType
        Inherits CellTypeBase
        Public Property DecimalPlaces As Integer = 2
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property MinimumValue As Double = -99999999999999.0
        Public Property SpinIntegerIncrement As Single = 1.0F

        Friend Overrides Function DisplayText(value As Object) As String
            Dim d As Double
            If value Is Nothing OrElse TypeOf value Is Boolean Then Return MyBase.DisplayText(value)
            If Double.TryParse(MyBase.DisplayText(value), d) Then
                Return d.ToString("F" & Math.Max(0, Math.Min(DecimalPlaces, 15)))
            End If
            Return MyBase.DisplayText(value)
        End Function

        ''' <summary>Turns what the user typed into the stored value; False when it is not a number.</summary>
        Friend Function Parse(text As String, ByRef result As Object) As Boolean
            If text.Trim() = "" Then result = Nothing : Return True
            Dim d As Double
            If Not Double.TryParse(text.Trim(), d) Then Return False
            d = Math.Max(MinimumValue, Math.Min(MaximumValue, d))
            result = Math.Round(d, Math.Max(0, Math.Min(DecimalPlaces, 15)))
            Return True
        End Function
    End Class

    ''' <summary>A check box; its value is True or False and a click toggles it.</summary>
    Public Class CheckBoxCellType
        Inherits CellTypeBase

        Friend Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing Then Return False
            Try
                Return CBool(value)
            Catch
                Return False
            End Try
        End Function

        Friend Overrides Function DisplayText(value As Object) As String
            Return ""
        End Function
    End Class

    ''' <summary>A pick list. The value stored is the chosen item's text; ItemData is kept but not used.</summary>
    Public Class ComboBoxCellType
        Inherits CellTypeBase
        Public Property Items As String() = New String() {}
        Public Property ItemData As String() = New String() {}
    End Class

End Namespace
