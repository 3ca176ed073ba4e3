' Stand-in for the commercial spreadsheet grid control, written for this program from its calls.
' Small value types shared by the grid: alignments, reference style, tip appearance, click args.

Namespace FarPoint.Win.Spread

    ''' <summary>Horizontal placement of a cell's text. General: numbers right, other text left.</summary>
    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    ''' <summary>Vertical placement of a cell's text. General is drawn as Center.</summary>
    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    ''' <summary>Colours and font for the grid's text tips (stored only; no tips are shown).</summary>
    Public Class TipAppearance
        Public Property BackColor As Color = SystemColors.Info
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Font As Font
    End Class

    ''' <summary>Which cell a click landed on. Row/Column are 0-based sheet indexes.</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>How default headers are labelled: A1 = letters for columns, R1C1 = numbers.</summary>
    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum

    ''' <summary>The selected block: the anchor is where the selection began, the lead where it ends.</summary>
    Public Class SelectionModel
        Public Property AnchorRow As Integer = -1
        Public Property AnchorColumn As Integer = -1
        Public Property LeadRow As Integer = -1
        Public Property LeadColumn As Integer = -1

        Friend Function Contains(row As Integer, col As Integer) As Boolean
            If AnchorRow < 0 OrElse LeadRow < 0 Then Return False
            Return row >= Math.Min(AnchorRow, LeadRow) AndAlso row <= Math.Max(AnchorRow, LeadRow) AndAlso
                   col >= Math.Min(AnchorColumn, LeadColumn) AndAlso col <= Math.Max(AnchorColumn, LeadColumn)
        End Function
    End Class

    ''' <summary>The models behind a sheet; only the selection model is kept.</summary>
    Public Class SheetModels
        Public ReadOnly Property Selection As New SelectionModel()
    End Class

End Namespace
