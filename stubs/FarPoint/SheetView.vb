' Stand-in for the commercial spreadsheet grid control, written for this program from its calls.
' The sheet: cell values and styles, columns, headers, active cell and selection.

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' One sheet of cells. Indexes are 0-based. Reads outside RowCount x ColumnCount give an empty
    ''' cell (GetValue Nothing, GetText ""); writes there are ignored.
    ''' </summary>
    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Public Const DefaultRowCount As Integer = 500
        Public Const DefaultColumnCount As Integer = 20
        Friend Const DefaultColumnWidth As Single = 60.0F

        Friend Class CellData
            Public Value As Object
            Public Locked As Boolean?
            Public ForeColor As Color = Color.Empty
        End Class

        Private ReadOnly _data As New Dictionary(Of Long, CellData)
        Private ReadOnly _headerValues As New Dictionary(Of Long, Object)
        Private ReadOnly _columnList As New List(Of Column)
        Private _rowCount As Integer
        Private _initDepth As Integer

        ''' <summary>The control showing this sheet, set when the sheet is added to its Sheets.</summary>
        Friend Owner As FpSpread

        Public Sub New()
            Rows = New Rows(Me)
            Columns = New Columns(Me)
            Cells = New Cells(Me)
            ColumnHeader = New ColumnHeader(Me)
            RowHeader = New RowHeader()
            Reset()
        End Sub

        Public Property SheetName As String = "Sheet1"
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As RowHeader
        Public ReadOnly Property Models As New SheetModels()

        ''' <summary>The owning control's active sheet, or this sheet when it is not in a control.</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                If Owner IsNot Nothing AndAlso Owner.ActiveSheet IsNot Nothing Then Return Owner.ActiveSheet
                Return Me
            End Get
        End Property

        Public Property ReferenceStyle As ReferenceStyle

        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(value As Integer)
                _rowCount = Math.Max(0, value)
                Prune(Function(r, c) r >= _rowCount)
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columnList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                While _columnList.Count < value
                    _columnList.Add(New Column(Me, _columnList.Count))
                End While
                If _columnList.Count > value Then _columnList.RemoveRange(value, _columnList.Count - value)
                Prune(Function(r, c) c >= value)
                Changed()
            End Set
        End Property

        Public Property ActiveRowIndex As Integer

        Public Property ActiveColumnIndex As Integer

        ''' <summary>Empties the sheet and puts counts, columns, headers, active cell and selection back to defaults.</summary>
        Public Sub Reset()
            _initDepth += 1
            _data.Clear()
            _headerValues.Clear()
            _columnList.Clear()
            _rowCount = DefaultRowCount
            ColumnCount = DefaultColumnCount
            ReferenceStyle = ReferenceStyle.A1
            SheetName = "Sheet1"
            RowHeader.Columns.Default.Resizable = True
            SetActiveCell(0, 0, False)
            _initDepth -= 1
            Changed()
        End Sub

        Public Function GetValue(row As Integer, column As Integer) As Object
            Dim d = Find(row, column)
            Return If(d Is Nothing, Nothing, d.Value)
        End Function

        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            Dim d = Ensure(row, column)
            If d Is Nothing Then Return
            d.Value = value
            Changed()
        End Sub

        ''' <summary>The cell's value as text: "" for no value, "True"/"False" for Booleans.</summary>
        Public Function GetText(row As Integer, column As Integer) As String
            Return ValueToText(GetValue(row, column))
        End Function

        ''' <summary>Stores the text itself as the cell's value.</summary>
        Public Sub SetText(row As Integer, column As Integer, value As String)
            SetValue(row, column, value)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            Changed()
        End Sub

        ' ---- internals used by the cell/column objects and the control ----

        Friend Shared Function ValueToText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value)
        End Function

        Private Shared Function KeyOf(row As Integer, column As Integer) As Long
            Return (CLng(row) << 32) Or CLng(column)
        End Function

        Friend Function InRange(row As Integer, column As Integer) As Boolean
            Return row >= 0 AndAlso column >= 0 AndAlso row < _rowCount AndAlso column < _columnList.Count
        End Function

        Friend Function Find(row As Integer, column As Integer) As CellData
            Dim d As CellData = Nothing
            If InRange(row, column) Then _data.TryGetValue(KeyOf(row, column), d)
            Return d
        End Function

        Friend Function Ensure(row As Integer, column As Integer) As CellData
            If Not InRange(row, column) Then Return Nothing
            Dim d As CellData = Nothing
            If Not _data.TryGetValue(KeyOf(row, column), d) Then
                d = New CellData()
                _data(KeyOf(row, column)) = d
            End If
            Return d
        End Function

        Private Sub Prune(drop As Func(Of Integer, Integer, Boolean))
            Dim gone As New List(Of Long)
            For Each k In _data.Keys
                If drop(CInt(k >> 32), CInt(k And &HFFFFFFFFL)) Then gone.Add(k)
            Next
            For Each k In gone
                _data.Remove(k)
            Next
        End Sub

        Friend Function IsLocked(row As Integer, column As Integer) As Boolean
            Dim d = Find(row, column)
            If d IsNot Nothing AndAlso d.Locked.HasValue Then Return d.Locked.Value
            Return column >= 0 AndAlso column < _columnList.Count AndAlso _columnList(column).Locked
        End Function

        Friend Function ColumnAt(index As Integer) As Column
            If index < 0 OrElse index >= _columnList.Count Then Return Nothing
            Return _columnList(index)
        End Function

        Friend Function GetHeaderValue(row As Integer, column As Integer) As Object
            Dim v As Object = Nothing
            _headerValues.TryGetValue(KeyOf(row, column), v)
            Return v
        End Function

        Friend Sub SetHeaderValue(row As Integer, column As Integer, value As Object)
            If row < 0 OrElse column < 0 Then Return
            _headerValues(KeyOf(row, column)) = value
            Changed()
        End Sub

        ''' <summary>Header text drawn over a column: its header cell, else a letter (A1) or number (R1C1).</summary>
        Friend Function HeaderText(column As Integer) As String
            Dim v = GetHeaderValue(0, column)
            If v IsNot Nothing Then Return ValueToText(v)
            If ReferenceStyle = ReferenceStyle.R1C1 Then Return (column + 1).ToString()
            Dim s = "", n = column + 1
            While n > 0
                s = ChrW(AscW("A"c) + (n - 1) Mod 26) & s
                n = (n - 1) \ 26
            End While
            Return s
        End Function

        ''' <summary>Makes a cell active; extend=True keeps the anchor and moves only the lead.</summary>
        Friend Sub SetActiveCell(row As Integer, column As Integer, extend As Boolean)
            ActiveRowIndex = row : ActiveColumnIndex = column
            If Not extend Then
                Models.Selection.AnchorRow = row : Models.Selection.AnchorColumn = column
            End If
            Models.Selection.LeadRow = row : Models.Selection.LeadColumn = column
            Changed()
        End Sub

        Friend Sub Changed()
            If _initDepth = 0 AndAlso Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

    End Class

    ''' <summary>A handle on one cell of a sheet; it reads and writes the sheet directly.</summary>
    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _row As Integer, _column As Integer

        Friend Sub New(sheet As SheetView, row As Integer, column As Integer)
            _sheet = sheet : _row = row : _column = column
        End Sub

        Public Property Value As Object
            Get
                Return _sheet.GetValue(_row, _column)
            End Get
            Set(v As Object)
                _sheet.SetValue(_row, _column, v)
            End Set
        End Property

        Public Property Text As String
            Get
                Return _sheet.GetText(_row, _column)
            End Get
            Set(v As String)
                _sheet.SetText(_row, _column, v)
            End Set
        End Property

        ''' <summary>The cell's own lock if one was set, else its column's.</summary>
        Public Property Locked As Boolean
            Get
                Return _sheet.IsLocked(_row, _column)
            End Get
            Set(v As Boolean)
                Dim d = _sheet.Ensure(_row, _column)
                If d IsNot Nothing Then d.Locked = v : _sheet.Changed()
            End Set
        End Property

        ''' <summary>Text colour; Color.Empty means the control's ForeColor.</summary>
        Public Property ForeColor As Color
            Get
                Dim d = _sheet.Find(_row, _column)
                Return If(d Is Nothing, Color.Empty, d.ForeColor)
            End Get
            Set(v As Color)
                Dim d = _sheet.Ensure(_row, _column)
                If d IsNot Nothing Then d.ForeColor = v : _sheet.Changed()
            End Set
        End Property
    End Class

    ''' <summary>sheet.Cells(row, column).</summary>
    Public Class Cells
        Private ReadOnly _sheet As SheetView
        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(_sheet, row, column)
            End Get
        End Property
    End Class

    ''' <summary>The sheet's rows; Count is RowCount.</summary>
    Public Class Rows
        Private ReadOnly _sheet As SheetView
        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Property Count As Integer
            Get
                Return _sheet.RowCount
            End Get
            Set(value As Integer)
                _sheet.RowCount = value
            End Set
        End Property
    End Class

    ''' <summary>The sheet's columns; Count is ColumnCount.</summary>
    Public Class Columns
        Private ReadOnly _sheet As SheetView
        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Property Count As Integer
            Get
                Return _sheet.ColumnCount
            End Get
            Set(value As Integer)
                _sheet.ColumnCount = value
            End Set
        End Property

        ''' <summary>The column at index; the sheet grows to include it when index is past the end.</summary>
        Public Function [Get](index As Integer) As Column
            If index >= _sheet.ColumnCount Then _sheet.ColumnCount = index + 1
            Return _sheet.ColumnAt(index)
        End Function
    End Class

    ''' <summary>Settings shared by every cell of one column.</summary>
    Public Class Column
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _index As Integer

        Friend Sub New(sheet As SheetView, index As Integer)
            _sheet = sheet : _index = index
        End Sub

        ''' <summary>Header text; the same text as ColumnHeader.Cells.Get(0, index).Value.</summary>
        Public Property Label As String
            Get
                Return _sheet.HeaderText(_index)
            End Get
            Set(value As String)
                _sheet.SetHeaderValue(0, _index, value)
            End Set
        End Property

        ' Changes to these show at the control's next repaint (any cell change or EndInit repaints).
        Public Property Width As Single = SheetView.DefaultColumnWidth
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.CellTypeBase
        ''' <summary>Locks the column's cells against editing, unless a cell sets its own Locked.</summary>
        Public Property Locked As Boolean
    End Class

    ''' <summary>The header band over the columns (one row).</summary>
    Public Class ColumnHeader
        Friend Sub New(sheet As SheetView)
            Cells = New HeaderCells(sheet)
        End Sub
        Public ReadOnly Property Cells As HeaderCells
    End Class

    Public Class HeaderCells
        Private ReadOnly _sheet As SheetView
        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Function [Get](row As Integer, column As Integer) As HeaderCell
            Return New HeaderCell(_sheet, row, column)
        End Function
    End Class

    ''' <summary>One header cell; row 0's Value is the text drawn over the column.</summary>
    Public Class HeaderCell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _row As Integer, _column As Integer
        Friend Sub New(sheet As SheetView, row As Integer, column As Integer)
            _sheet = sheet : _row = row : _column = column
        End Sub

        Public Property Value As Object
            Get
                Return _sheet.GetHeaderValue(_row, _column)
            End Get
            Set(v As Object)
                _sheet.SetHeaderValue(_row, _column, v)
            End Set
        End Property
    End Class

    ''' <summary>The band of row numbers at the left.</summary>
    Public Class RowHeader
        Public ReadOnly Property Columns As New RowHeaderColumns()
    End Class

    Public Class RowHeaderColumns
        Public ReadOnly Property [Default] As New RowHeaderColumn()
    End Class

    ''' <summary>Row header column settings. Stored only: this grid never lets columns be resized.</summary>
    Public Class RowHeaderColumn
        Public Property Resizable As Boolean = True
    End Class

End Namespace
