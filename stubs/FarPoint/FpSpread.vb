' Stand-in for the commercial spreadsheet grid control, written for this program from its calls.
' The control: paints the active sheet, tracks the active cell and selection, raises
' CellDoubleClick, and edits cells in place (check box toggle, TextBox, ComboBox).

Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>The sheets of a control; adding a sheet makes the control its owner.</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)

        Private ReadOnly _owner As FpSpread
        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.SheetChanged(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.SheetChanged(Nothing)
        End Sub
    End Class

    ''' <summary>
    ''' A grid control showing its first sheet. Click a cell to make it active (Shift+click or drag
    ''' extends the selection's lead row/column); double-click raises CellDoubleClick. A click on an
    ''' unlocked check box cell toggles it. Other unlocked cells are edited by typing, F2, or a second
    ''' single click on the active cell of the focused grid; Enter or leaving the editor commits, Escape cancels.
    ''' </summary>
    Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const RowHeaderWidth As Integer = 40

        Private ReadOnly _vScroll As New VScrollBar()
        Private ReadOnly _hScroll As New HScrollBar()
        Private ReadOnly _editTimer As New Timer()
        Private _topRow As Integer
        Private _leftCol As Integer
        Private _initDepth As Integer
        Private _dragging As Boolean
        Private _editor As Control

        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            TabStop = True
            Sheets = New SheetViewCollection(Me)
            _vScroll.Dock = DockStyle.Right : _vScroll.Visible = False
            _hScroll.Dock = DockStyle.Bottom : _hScroll.Visible = False
            AddHandler _vScroll.ValueChanged, Sub() ScrollTo(_vScroll.Value, _leftCol)
            AddHandler _hScroll.ValueChanged, Sub() ScrollTo(_topRow, _hScroll.Value)
            Controls.AddRange({_vScroll, _hScroll})
            _editTimer.Interval = Math.Max(100, SystemInformation.DoubleClickTime)
            AddHandler _editTimer.Tick, Sub()
                                            _editTimer.Stop()
                                            BeginEdit(Nothing)
                                        End Sub
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection

        ''' <summary>The first sheet, or Nothing while the control has none.</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' This stub always treats the first sheet as the active one, and ActiveSheet is
                ' read-only here. In Spread, ActiveSheet follows ActiveSheetIndex, so it can be
                ' any sheet in the collection, and code can set it.
                Return If(Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        ''' <summary>Kept for the designer; this grid shows no text tips.</summary>
        Public Property TextTipAppearance As New TipAppearance()

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            SheetChanged(ActiveSheet)
        End Sub

        ''' <summary>Called by a sheet when its content or layout changed.</summary>
        Friend Sub SheetChanged(sheet As SheetView)
            If _initDepth > 0 OrElse IsDisposed Then Return
            If IsHandleCreated AndAlso InvokeRequired Then
                BeginInvoke(New Action(Of SheetView)(AddressOf SheetChanged), sheet)
                Return
            End If
            If sheet IsNot Nothing AndAlso sheet IsNot ActiveSheet Then Return
            UpdateScrollBars()
            Invalidate()
        End Sub

        ' ---------------- layout ----------------

        Private Function RowHeight() As Integer
            Return Font.Height + 6
        End Function

        Private Function HeaderHeight() As Integer
            Return Font.Height + 8
        End Function

        ''' <summary>The part of the control not covered by scroll bars.</summary>
        Private Function GridArea() As Rectangle
            Return New Rectangle(0, 0, ClientSize.Width - If(_vScroll.Visible, _vScroll.Width, 0),
                                 ClientSize.Height - If(_hScroll.Visible, _hScroll.Height, 0))
        End Function

        Private Function ColWidth(sheet As SheetView, c As Integer) As Integer
            Return CInt(sheet.ColumnAt(c).Width)
        End Function

        ''' <summary>Screen rectangle of a cell; empty when it is scrolled out of view.</summary>
        Private Function CellRect(sheet As SheetView, row As Integer, col As Integer) As Rectangle
            If row < _topRow OrElse col < _leftCol OrElse Not sheet.InRange(row, col) Then Return Rectangle.Empty
            Dim x = RowHeaderWidth
            For c = _leftCol To col - 1
                x += ColWidth(sheet, c)
            Next
            Dim y = HeaderHeight + (row - _topRow) * RowHeight
            Dim r = New Rectangle(x, y, ColWidth(sheet, col), RowHeight)
            If Not r.IntersectsWith(GridArea) Then Return Rectangle.Empty
            Return r
        End Function

        ''' <summary>The cell under a point; False for headers and empty space.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
            Dim sheet = ActiveSheet
            If sheet Is Nothing OrElse Not GridArea.Contains(pt) Then Return False
            If pt.X < RowHeaderWidth OrElse pt.Y < HeaderHeight Then Return False
            row = _topRow + (pt.Y - HeaderHeight) \ RowHeight
            Dim x = RowHeaderWidth
            col = -1
            For c = _leftCol To sheet.ColumnCount - 1
                Dim w = ColWidth(sheet, c)
                If pt.X < x + w Then col = c : Exit For
                x += w
            Next
            Return col >= 0 AndAlso row < sheet.RowCount
        End Function

        Private Function VisibleRowCount() As Integer
            Return Math.Max(1, (GridArea.Height - HeaderHeight) \ RowHeight)
        End Function

        Private Sub UpdateScrollBars()
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            Dim total = RowHeaderWidth
            For c = 0 To sheet.ColumnCount - 1
                total += ColWidth(sheet, c)
            Next
            _vScroll.Visible = sheet.RowCount > VisibleRowCount()
            _hScroll.Visible = total > GridArea.Width
            _vScroll.Maximum = Math.Max(0, sheet.RowCount - 1)
            _vScroll.LargeChange = VisibleRowCount()
            _hScroll.Maximum = Math.Max(0, sheet.ColumnCount - 1)
            _hScroll.LargeChange = 1
            ScrollTo(_topRow, _leftCol)
        End Sub

        Private Sub ScrollTo(top As Integer, left As Integer)
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            top = Math.Max(0, Math.Min(top, sheet.RowCount - VisibleRowCount()))
            left = Math.Max(0, Math.Min(left, sheet.ColumnCount - 1))
            If top = _topRow AndAlso left = _leftCol Then Return
            EndEdit(True, False)
            _topRow = top : _leftCol = left
            If _vScroll.Value <> top AndAlso top <= _vScroll.Maximum Then _vScroll.Value = top
            If _hScroll.Value <> left AndAlso left <= _hScroll.Maximum Then _hScroll.Value = left
            Invalidate()
        End Sub

        Private Sub EnsureVisible(row As Integer, col As Integer)
            Dim top = _topRow, left = _leftCol
            If row < top Then top = row
            If row >= top + VisibleRowCount() Then top = row - VisibleRowCount() + 1
            If col < left Then left = col
            Dim sheet = ActiveSheet
            While left < col AndAlso CellRect(sheet, row, col).Right > GridArea.Right
                left += 1 : _leftCol = left
            End While
            ScrollTo(top, left)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        ' ---------------- painting ----------------

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            Dim area = GridArea
            g.SetClip(area)
            Dim rh = RowHeight, hh = HeaderHeight
            Dim lastRow = Math.Min(sheet.RowCount - 1, _topRow + VisibleRowCount())
            Dim textFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Dim centred = textFlags Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

            ' corner and row header
            g.FillRectangle(SystemBrushes.Control, 0, 0, RowHeaderWidth, hh)
            g.DrawRectangle(Pens.Gray, 0, 0, RowHeaderWidth - 1, hh - 1)
            For r = _topRow To lastRow
                Dim rr = New Rectangle(0, hh + (r - _topRow) * rh, RowHeaderWidth, rh)
                g.FillRectangle(If(r = sheet.ActiveRowIndex, SystemBrushes.ControlDark, SystemBrushes.Control), rr)
                g.DrawRectangle(Pens.Gray, rr.X, rr.Y, rr.Width - 1, rr.Height - 1)
                TextRenderer.DrawText(g, (r + 1).ToString(), Font, rr, SystemColors.ControlText, centred)
            Next

            Dim x = RowHeaderWidth
            For c = _leftCol To sheet.ColumnCount - 1
                If x >= area.Right Then Exit For
                Dim column = sheet.ColumnAt(c)
                Dim w = ColWidth(sheet, c)
                Dim hr = New Rectangle(x, 0, w, hh)
                g.FillRectangle(If(c = sheet.ActiveColumnIndex, SystemBrushes.ControlDark, SystemBrushes.Control), hr)
                g.DrawRectangle(Pens.Gray, hr.X, hr.Y, hr.Width - 1, hr.Height - 1)
                TextRenderer.DrawText(g, sheet.HeaderText(c), Font, hr, SystemColors.ControlText, centred)
                For r = _topRow To lastRow
                    Dim cr = New Rectangle(x, hh + (r - _topRow) * rh, w, rh)
                    Dim selected = sheet.Models.Selection.Contains(r, c) AndAlso
                                   Not (r = sheet.ActiveRowIndex AndAlso c = sheet.ActiveColumnIndex)
                    g.FillRectangle(If(selected, Brushes.LightSteelBlue, SystemBrushes.Window), cr)
                    g.DrawRectangle(Pens.LightGray, cr.X, cr.Y, cr.Width - 1, cr.Height - 1)
                    PaintCell(g, sheet, column, r, c, Rectangle.Inflate(cr, -3, 0), textFlags)
                    If r = sheet.ActiveRowIndex AndAlso c = sheet.ActiveColumnIndex Then
                        Using p As New Pen(SystemColors.Highlight, 2)
                            g.DrawRectangle(p, cr.X + 1, cr.Y + 1, cr.Width - 2, cr.Height - 2)
                        End Using
                    End If
                Next
                x += w
            Next
            g.ResetClip()
        End Sub

        Private Sub PaintCell(g As Graphics, sheet As SheetView, column As Column, r As Integer, c As Integer,
                              rect As Rectangle, flags As TextFormatFlags)
            Dim value = sheet.GetValue(r, c)
            Dim hAlign = column.HorizontalAlignment
            If TypeOf column.CellType Is CheckBoxCellType Then
                Const box As Integer = 13
                Dim bx = rect.X
                If hAlign = CellHorizontalAlignment.Center OrElse hAlign = CellHorizontalAlignment.General Then bx = rect.X + (rect.Width - box) \ 2
                If hAlign = CellHorizontalAlignment.Right Then bx = rect.Right - box
                Dim br = New Rectangle(bx, rect.Y + (rect.Height - box) \ 2, box - 1, box - 1)
                Dim grey = sheet.IsLocked(r, c) OrElse Not Enabled
                g.FillRectangle(If(grey, SystemBrushes.Control, SystemBrushes.Window), br)
                g.DrawRectangle(If(grey, Pens.DarkGray, Pens.DimGray), br)
                If CheckBoxCellType.IsChecked(value) Then
                    Using p As New Pen(If(grey, Color.Gray, Color.Black), 2)
                        g.DrawLines(p, {New Point(br.X + 3, br.Y + 6), New Point(br.X + 5, br.Y + 9), New Point(br.X + 10, br.Y + 3)})
                    End Using
                End If
                Return
            End If
            Dim text = If(column.CellType Is Nothing, SheetView.ValueToText(value), column.CellType.DisplayText(value))
            If text = "" Then Return
            Select Case hAlign
                Case CellHorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                Case CellHorizontalAlignment.General
                    If TypeOf value Is Double OrElse TypeOf value Is Integer OrElse TypeOf value Is Single OrElse
                       TypeOf value Is Decimal OrElse TypeOf value Is Long Then flags = flags Or TextFormatFlags.Right
            End Select
            Select Case column.VerticalAlignment
                Case CellVerticalAlignment.Top : flags = flags Or TextFormatFlags.Top
                Case CellVerticalAlignment.Bottom : flags = flags Or TextFormatFlags.Bottom
                Case Else : flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            Dim fore = sheet.Cells(r, c).ForeColor
            If fore.IsEmpty Then fore = ForeColor
            If Not Enabled Then fore = SystemColors.GrayText
            TextRenderer.DrawText(g, text, Font, rect, fore, flags)
        End Sub

        ' ---------------- mouse and keyboard ----------------

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            _editTimer.Stop()
            Dim hadFocus = Focused
            EndEdit(True, False)
            If Not Focused Then Focus()
            Dim sheet = ActiveSheet
            Dim row, col As Integer
            If sheet Is Nothing OrElse Not HitTest(e.Location, row, col) Then Return
            If e.Button = MouseButtons.Right Then
                If Not sheet.Models.Selection.Contains(row, col) Then sheet.SetActiveCell(row, col, False)
                Return
            End If
            If e.Button <> MouseButtons.Left Then Return
            If e.Clicks >= 2 Then
                sheet.SetActiveCell(row, col, False)
                RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(row, col))
                Return
            End If
            Dim wasActive = hadFocus AndAlso row = sheet.ActiveRowIndex AndAlso col = sheet.ActiveColumnIndex
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                sheet.Models.Selection.LeadRow = row : sheet.Models.Selection.LeadColumn = col
                sheet.Changed()
                Return
            End If
            sheet.SetActiveCell(row, col, False)
            _dragging = True
            If TypeOf sheet.ColumnAt(col).CellType Is CheckBoxCellType Then
                ToggleCheck(sheet, row, col)
            ElseIf wasActive AndAlso CanEdit(sheet, row, col) Then
                _editTimer.Start()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim sheet = ActiveSheet
            Dim row, col As Integer
            If Not _dragging OrElse e.Button <> MouseButtons.Left OrElse sheet Is Nothing Then Return
            If Not HitTest(e.Location, row, col) Then Return
            If row = sheet.Models.Selection.LeadRow AndAlso col = sheet.Models.Selection.LeadColumn Then Return
            _editTimer.Stop()
            sheet.Models.Selection.LeadRow = row : sheet.Models.Selection.LeadColumn = col
            sheet.Changed()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragging = False
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(_topRow - Math.Sign(e.Delta) * 3, _leftCol)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sheet = ActiveSheet
            If sheet Is Nothing OrElse e.Handled Then Return
            Dim r = sheet.ActiveRowIndex, c = sheet.ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down, Keys.Enter : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.F2 : BeginEdit(Nothing) : Return
                Case Keys.Space
                    If TypeOf sheet.ColumnAt(c)?.CellType Is CheckBoxCellType Then ToggleCheck(sheet, r, c)
                    Return
                Case Else : Return
            End Select
            r = Math.Max(0, Math.Min(r, sheet.RowCount - 1))
            c = Math.Max(0, Math.Min(c, sheet.ColumnCount - 1))
            sheet.SetActiveCell(r, c, e.Shift)
            EnsureVisible(r, c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c Then Return
            BeginEdit(e.KeyChar.ToString())
            e.Handled = True
        End Sub

        ' ---------------- editing ----------------

        Private Function CanEdit(sheet As SheetView, row As Integer, col As Integer) As Boolean
            Return Enabled AndAlso sheet IsNot Nothing AndAlso sheet.InRange(row, col) AndAlso Not sheet.IsLocked(row, col)
        End Function

        Private Sub ToggleCheck(sheet As SheetView, row As Integer, col As Integer)
            If Not CanEdit(sheet, row, col) Then Return
            sheet.SetValue(row, col, Not CheckBoxCellType.IsChecked(sheet.GetValue(row, col)))
        End Sub

        ''' <summary>Opens the in-place editor on the active cell; initial replaces the text when given.</summary>
        Private Sub BeginEdit(initial As String)
            Dim sheet = ActiveSheet
            If _editor IsNot Nothing OrElse sheet Is Nothing Then Return
            Dim row = sheet.ActiveRowIndex, col = sheet.ActiveColumnIndex
            If Not CanEdit(sheet, row, col) Then Return
            Dim column = sheet.ColumnAt(col)
            If TypeOf column.CellType Is CheckBoxCellType Then Return
            EnsureVisible(row, col)
            Dim rect = CellRect(sheet, row, col)
            If rect.IsEmpty Then Return
            Dim combo = TryCast(column.CellType, ComboBoxCellType)
            If combo IsNot Nothing Then
                Dim cb As New EditCombo() With {.DropDownStyle = ComboBoxStyle.DropDownList, .Font = Font}
                If combo.Items IsNot Nothing Then cb.Items.AddRange(combo.Items)
                cb.SelectedIndex = cb.Items.IndexOf(sheet.GetText(row, col))
                AddHandler cb.SelectionChangeCommitted, Sub() EndEdit(True, True)
                _editor = cb
            Else
                Dim tb As New EditBox() With {.BorderStyle = BorderStyle.FixedSingle, .Font = Font}
                Dim textType = TryCast(column.CellType, TextCellType)
                If textType IsNot Nothing AndAlso textType.MaxLength > 0 Then tb.MaxLength = textType.MaxLength
                If column.HorizontalAlignment = CellHorizontalAlignment.Center Then tb.TextAlign = HorizontalAlignment.Center
                If column.HorizontalAlignment = CellHorizontalAlignment.Right Then tb.TextAlign = HorizontalAlignment.Right
                tb.Text = If(initial, sheet.GetText(row, col))
                If initial IsNot Nothing AndAlso tb.MaxLength > 0 AndAlso tb.Text.Length > tb.MaxLength Then tb.Text = tb.Text.Substring(0, tb.MaxLength)
                _editor = tb
            End If
            _editor.Tag = New Point(col, row)
            _editor.Bounds = rect
            AddHandler _editor.KeyDown, AddressOf Editor_KeyDown
            AddHandler _editor.Leave, Sub() EndEdit(True, False)
            Controls.Add(_editor)
            _editor.BringToFront()
            _editor.Focus()
            If combo IsNot Nothing Then
                CType(_editor, ComboBox).DroppedDown = True
            ElseIf initial IsNot Nothing Then
                CType(_editor, TextBox).SelectionStart = CType(_editor, TextBox).TextLength
            Else
                CType(_editor, TextBox).SelectAll()
            End If
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True : e.SuppressKeyPress = True
                EndEdit(True, True)
            ElseIf e.KeyCode = Keys.Escape Then
                e.Handled = True : e.SuppressKeyPress = True
                EndEdit(False, True)
            End If
        End Sub

        ''' <summary>Closes the editor, writing its text to the cell when commit is True.</summary>
        Private Sub EndEdit(commit As Boolean, refocus As Boolean)
            Dim ed = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            Dim sheet = ActiveSheet
            Dim pos = CType(ed.Tag, Point)
            If commit AndAlso sheet IsNot Nothing AndAlso sheet.InRange(pos.Y, pos.X) Then
                Dim cellType = sheet.ColumnAt(pos.X).CellType
                If TypeOf ed Is ComboBox Then
                    Dim cb = CType(ed, ComboBox)
                    If cb.SelectedIndex >= 0 Then sheet.SetValue(pos.Y, pos.X, CStr(cb.SelectedItem))
                ElseIf TypeOf cellType Is NumberCellType Then
                    Dim v As Object = Nothing
                    If CType(cellType, NumberCellType).Parse(ed.Text, v) Then sheet.SetValue(pos.Y, pos.X, v)
                Else
                    sheet.SetValue(pos.Y, pos.X, If(ed.Text = "", Nothing, ed.Text))
                End If
            End If
            If refocus Then Focus()
            Controls.Remove(ed)
            ed.Dispose()
            Invalidate()
        End Sub

        ''' <summary>Editors that keep Enter and Escape for themselves instead of the form's Accept/Cancel buttons.</summary>
        Private Class EditBox : Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return keyData = Keys.Enter OrElse keyData = Keys.Escape OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private Class EditCombo : Inherits ComboBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return keyData = Keys.Enter OrElse keyData = Keys.Escape OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _editTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
