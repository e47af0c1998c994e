' Stand-in for FarPoint Spread (grid control): FpSpread, the grid control - layout and scrolling,
' mouse and keyboard, the editor over the active cell, and the events the program handles.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event Change(ByVal sender As Object, ByVal e As ChangeEventArgs)
        Public Event CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Public Event EditModeOn(ByVal sender As Object, ByVal e As EventArgs)
        Public Event EditModeOff(ByVal sender As Object, ByVal e As EventArgs)
        Public Event EnterCell(ByVal sender As Object, ByVal e As EnterCellEventArgs)
        Public Event LeaveCell(ByVal sender As Object, ByVal e As LeaveCellEventArgs)
        Public Event ComboSelChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)

        Private ReadOnly _vbar As New VScrollBar With {.TabStop = False, .Visible = False}
        Private ReadOnly _hbar As New HScrollBar With {.TabStop = False, .Visible = False}
        Private ReadOnly _inputMaps As New Dictionary(Of String, InputMap)
        Private _topRow, _leftColumn As Integer
        Private _borderStyle As BorderStyle = BorderStyle.Fixed3D
        Private _vPolicy, _hPolicy As ScrollBarPolicy
        Private _layouting As Boolean
        ' Layout of the active sheet: shown rows and columns with their positions, and the cell area.
        Private _rows, _cols As Integer()
        Private _rowPos, _colPos As Single()
        Private _cellArea As Rectangle
        ' The editor over the active cell while it is edited.
        Private _editor As GeneralEditor
        Private _combo As ComboEditor
        Private _editing As Control
        Private _editRow, _editColumn As Integer
        Private _editText As String

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.AppWorkspace
            Controls.Add(_vbar)
            Controls.Add(_hbar)
            AddHandler _vbar.ValueChanged, Sub() ScrollTo(_vbar.Value, _leftColumn)
            AddHandler _hbar.ValueChanged, Sub() ScrollTo(_topRow, _hbar.Value)
        End Sub

#Region "プロパティ"

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As New FpScrollBar
        Public ReadOnly Property VerticalScrollBar As New FpScrollBar
        Public Property FocusRenderer As FocusIndicatorRenderer = New DefaultFocusIndicatorRenderer(2)
        ''' <summary>The active unlocked cell is always being edited: its editor opens wherever the cell goes.</summary>
        Public Property EditModePermanent As Boolean
        ''' <summary>Starting to edit selects the text, so typing replaces it.</summary>
        Public Property EditModeReplace As Boolean

        ' Designer settings that are kept but change nothing here.
        Public Property AllowColumnMove As Boolean
        Public Property AllowColumnMoveMultiple As Boolean
        Public Property AllowDragDrop As Boolean
        Public Property AllowDragFill As Boolean
        Public Property AllowRowMove As Boolean
        Public Property AllowRowMoveMultiple As Boolean
        Public Property AllowUserToTouchZoom As Boolean
        Public Property AllowUserZoom As Boolean
        Public Property BorderCollapse As BorderCollapse
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property PanningMode As SpreadPanningMode
        Public Property RetainSelectionBlock As Boolean
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy
        Public Property ShowGrippersInEditingStatus As Boolean
        Public Property InterfaceRenderer As Object

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _vPolicy = value
                Invalidate()
            End Set
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _hPolicy = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The sheet shown (the first one).</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' This is always the first sheet in this stub, and there is no setter or index to
                ' change it. In Spread, ActiveSheet and ActiveSheetIndex can be set, and they
                ' follow the sheet tab the user picks.
                Return If(Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        ''' <summary>True while the active cell is being edited; setting True starts editing it.</summary>
        Public Property EditMode As Boolean
            Get
                Return _editing IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value Then BeginEdit(False) Else EndEdit(True)
            End Set
        End Property

        ''' <summary>The editor in use: a GeneralEditor (text, number) or a ComboBox; Nothing if none.</summary>
        Public ReadOnly Property EditingControl As Control
            Get
                Return _editing
            End Get
        End Property

        Public Sub SetInputMap(ByVal mode As InputMapMode, ByVal operationMode As OperationMode, ByVal map As InputMap)
            _inputMaps(mode & "/" & operationMode) = map
        End Sub

        ''' <summary>
        ''' Empty here, as on SheetView. Nothing is deferred between BeginInit and EndInit, although
        ''' ISupportInitialize allows an implementation to defer work until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(200, 100)
            End Get
        End Property

#End Region

#Region "イベント"

        Protected Overridable Sub OnChange(ByVal e As ChangeEventArgs)
            RaiseEvent Change(Me, e)
        End Sub

        Protected Overridable Sub OnCellClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellClick(Me, e)
        End Sub

        Protected Overridable Sub OnEditModeOn(ByVal e As EventArgs)
            RaiseEvent EditModeOn(Me, e)
        End Sub

        Protected Overridable Sub OnEditModeOff(ByVal e As EventArgs)
            RaiseEvent EditModeOff(Me, e)
        End Sub

        Protected Overridable Sub OnEnterCell(ByVal e As EnterCellEventArgs)
            RaiseEvent EnterCell(Me, e)
        End Sub

        Protected Overridable Sub OnLeaveCell(ByVal e As LeaveCellEventArgs)
            RaiseEvent LeaveCell(Me, e)
        End Sub

        Protected Overridable Sub OnComboSelChange(ByVal e As EditorNotifyEventArgs)
            RaiseEvent ComboSelChange(Me, e)
        End Sub

#End Region

#Region "レイアウト"

        Friend Sub SheetChanged(ByVal sheet As SheetView)
            If sheet Is ActiveSheet Then Invalidate()
        End Sub

        ''' <summary>Works out which rows and columns are shown where, and sets up the scroll bars.</summary>
        Private Sub CalcLayout()
            Dim s = ActiveSheet
            Dim b As Integer = If(_borderStyle = BorderStyle.None, 0, 1)
            Dim area As New Rectangle(b, b, Math.Max(0, Width - 2 * b), Math.Max(0, Height - 2 * b))
            Dim top As Integer = s.ColumnHeader.Extent
            Dim left As Integer = s.RowHeader.Extent
            Dim totalH As Integer = Enumerable.Range(0, s.RowCount).Sum(Function(r) s.RowHeight(r))
            Dim totalW As Integer = Enumerable.Range(0, s.ColumnCount).Sum(Function(c) s.ColumnWidth(c))
            Dim vw As Integer = SystemInformation.VerticalScrollBarWidth, hh As Integer = SystemInformation.HorizontalScrollBarHeight
            Dim needV As Boolean = _vPolicy = ScrollBarPolicy.Always OrElse (_vPolicy = ScrollBarPolicy.AsNeeded AndAlso top + totalH > area.Height)
            Dim needH As Boolean = _hPolicy = ScrollBarPolicy.Always OrElse (_hPolicy = ScrollBarPolicy.AsNeeded AndAlso left + totalW > area.Width - If(needV, vw, 0))
            If needH AndAlso Not needV AndAlso _vPolicy = ScrollBarPolicy.AsNeeded Then needV = top + totalH > area.Height - hh
            _cellArea = Rectangle.FromLTRB(area.Left + left, area.Top + top, area.Right - If(needV, vw, 0), area.Bottom - If(needH, hh, 0))

            _topRow = Math.Max(s.FrozenRowCount, Math.Min(_topRow, s.RowCount - 1))
            _leftColumn = Math.Max(s.FrozenColumnCount, Math.Min(_leftColumn, s.ColumnCount - 1))
            Dim rowFull = Place(s.RowCount, s.FrozenRowCount, _topRow, AddressOf s.RowHeight, _cellArea.Top, _cellArea.Bottom, _rows, _rowPos)
            Dim colFull = Place(s.ColumnCount, s.FrozenColumnCount, _leftColumn, AddressOf s.ColumnWidth, _cellArea.Left, _cellArea.Right, _cols, _colPos)

            _layouting = True
            SetBar(_vbar, needV, s.FrozenRowCount, s.RowCount - 1, rowFull, _topRow,
                   New Rectangle(area.Right - vw, area.Top, vw, area.Height - If(needH, hh, 0)))
            SetBar(_hbar, needH, s.FrozenColumnCount, s.ColumnCount - 1, colFull, _leftColumn,
                   New Rectangle(area.Left, area.Bottom - hh, area.Width - If(needV, vw, 0), hh))
            _layouting = False
        End Sub

        ''' <summary>Frozen lines first, then from the scroll position until the area is full.
        ''' Returns how many scrolled lines fit completely.</summary>
        Private Shared Function Place(ByVal count As Integer, ByVal frozen As Integer, ByVal first As Integer,
                                      ByVal size As Func(Of Integer, Integer), ByVal start As Integer, ByVal limit As Integer,
                                      ByRef index As Integer(), ByRef pos As Single()) As Integer
            Dim idx As New List(Of Integer), at As New List(Of Single)
            Dim p As Integer = start, full As Integer = 0
            For i As Integer = 0 To count - 1
                If i >= frozen AndAlso i < first Then Continue For
                If p >= limit Then Exit For
                If size(i) = 0 Then Continue For
                idx.Add(i) : at.Add(p)
                p += size(i)
                If i >= frozen AndAlso p <= limit Then full += 1
            Next
            index = idx.ToArray() : pos = at.ToArray()
            Return Math.Max(1, full)
        End Function

        Private Shared Sub SetBar(ByVal bar As ScrollBar, ByVal show As Boolean, ByVal min As Integer, ByVal max As Integer,
                                  ByVal page As Integer, ByVal value As Integer, ByVal bounds As Rectangle)
            bar.Visible = show
            If Not show Then Return
            bar.Bounds = bounds
            bar.Minimum = min
            bar.Maximum = Math.Max(min, max)
            bar.LargeChange = page
            bar.Value = Math.Max(min, Math.Min(value, bar.Maximum))
            bar.Enabled = max - min + 1 > page
        End Sub

        Private Sub ScrollTo(ByVal top As Integer, ByVal left As Integer)
            If _layouting OrElse ActiveSheet Is Nothing Then Return
            _topRow = top : _leftColumn = left
            CalcLayout()
            If _editing IsNot Nothing Then
                Dim rc = CellRect(_editRow, _editColumn)
                If rc.IsEmpty Then EndEdit(True) Else PlaceEditor(rc)
            End If
            Invalidate()
        End Sub

        ''' <summary>Scrolls until the cell is completely inside the cell area.</summary>
        Private Sub EnsureVisible(ByVal row As Integer, ByVal column As Integer)
            Dim s = ActiveSheet
            CalcLayout()
            If row >= s.FrozenRowCount AndAlso row < _topRow Then _topRow = row
            If column >= s.FrozenColumnCount AndAlso column < _leftColumn Then _leftColumn = column
            CalcLayout()
            Do While row > _topRow AndAlso Not Shown(_rows, _rowPos, row, s.RowHeight(row), _cellArea.Bottom)
                _topRow += 1
                CalcLayout()
            Loop
            Do While column > _leftColumn AndAlso Not Shown(_cols, _colPos, column, s.ColumnWidth(column), _cellArea.Right)
                _leftColumn += 1
                CalcLayout()
            Loop
            Invalidate()
        End Sub

        Private Shared Function Shown(ByVal index As Integer(), ByVal pos As Single(), ByVal i As Integer, ByVal size As Integer, ByVal limit As Integer) As Boolean
            Dim k As Integer = Array.IndexOf(index, i)
            Return k >= 0 AndAlso pos(k) + size <= limit
        End Function

        ''' <summary>Where a cell (or the span that covers it) is drawn; Empty if not shown.</summary>
        Friend Function CellRect(ByVal row As Integer, ByVal column As Integer) As Rectangle
            Dim s = ActiveSheet
            Dim span = s.GetSpanCell(row, column)
            If span Is Nothing Then span = New Model.CellRange(row, column, 1, 1)
            Return Rectangle.Round(SpanRect(s, span, _rows, _rowPos, _cols, _colPos, 1))
        End Function

        Private Function HitTest(ByVal p As Point, ByRef row As Integer, ByRef column As Integer) As Boolean
            If Not _cellArea.Contains(p) Then Return False
            row = Find(_rows, _rowPos, p.Y, AddressOf ActiveSheet.RowHeight)
            column = Find(_cols, _colPos, p.X, AddressOf ActiveSheet.ColumnWidth)
            If row < 0 OrElse column < 0 Then Return False
            Dim span = ActiveSheet.GetSpanCell(row, column)
            If span IsNot Nothing Then row = span.Row : column = span.Column
            Return True
        End Function

        Private Shared Function Find(ByVal index As Integer(), ByVal pos As Single(), ByVal p As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            For k As Integer = 0 To index.Length - 1
                If p >= pos(k) AndAlso p < pos(k) + size(index(k)) Then Return index(k)
            Next
            Return -1
        End Function

#End Region

#Region "描画"

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim s = ActiveSheet
            If s IsNot Nothing Then
                CalcLayout()
                Using hb As New SolidBrush(SystemColors.Control), hp As New Pen(SystemColors.ControlDark), hf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    If s.ColumnHeader.Extent > 0 Then
                        For k As Integer = 0 To _cols.Length - 1
                            Dim rc As New Rectangle(CInt(_colPos(k)), _cellArea.Top - s.ColumnHeader.Extent, s.ColumnWidth(_cols(k)), s.ColumnHeader.Extent)
                            PaintHeader(g, rc, ColumnLetter(_cols(k)), hb, hp, hf)
                        Next
                    End If
                    If s.RowHeader.Extent > 0 Then
                        For k As Integer = 0 To _rows.Length - 1
                            Dim rc As New Rectangle(_cellArea.Left - s.RowHeader.Extent, CInt(_rowPos(k)), s.RowHeader.Extent, s.RowHeight(_rows(k)))
                            PaintHeader(g, rc, (_rows(k) + 1).ToString(), hb, hp, hf)
                        Next
                    End If
                End Using
                g.SetClip(_cellArea)
                PaintCells(g, s, _rows, _rowPos, _cols, _colPos, Font, True)
                If s.RowCount > 0 AndAlso s.ColumnCount > 0 Then
                    Dim rc = CellRect(s.ActiveRowIndex, s.ActiveColumnIndex)
                    If s.OperationMode = OperationMode.SingleSelect Then
                        Dim k As Integer = Array.IndexOf(_rows, s.ActiveRowIndex)
                        If k >= 0 AndAlso _cols.Length > 0 Then
                            Using br As New SolidBrush(Color.FromArgb(80, SystemColors.Highlight))
                                g.FillRectangle(br, _cellArea.Left, _rowPos(k), _colPos.Last() + s.ColumnWidth(_cols.Last()) - _cellArea.Left, s.RowHeight(s.ActiveRowIndex))
                            End Using
                        End If
                    ElseIf Not rc.IsEmpty AndAlso FocusRenderer IsNot Nothing AndAlso FocusRenderer.Thickness > 0 Then
                        Dim t As Integer = FocusRenderer.Thickness
                        Using p As New Pen(FocusRenderer.Color, t)
                            g.DrawRectangle(p, rc.X + t \ 2, rc.Y + t \ 2, rc.Width - t, rc.Height - t)
                        End Using
                    End If
                End If
                g.ResetClip()
            End If
            If _borderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Shared Sub PaintHeader(ByVal g As Graphics, ByVal rc As Rectangle, ByVal text As String, ByVal b As Brush, ByVal p As Pen, ByVal sf As StringFormat)
            g.FillRectangle(b, rc)
            g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            g.DrawString(text, SystemFonts.DefaultFont, Brushes.Black, rc, sf)
        End Sub

        Private Shared Function ColumnLetter(ByVal c As Integer) As String
            Dim s As String = ""
            c += 1
            Do While c > 0
                s = ChrW(AscW("A"c) + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            Loop
            Return s
        End Function

        ''' <summary>The union of the shown cells of a span (positions and sizes in the target's units).</summary>
        Private Shared Function SpanRect(ByVal s As SheetView, ByVal span As Model.CellRange, ByVal rows As Integer(), ByVal ys As Single(),
                                         ByVal cols As Integer(), ByVal xs As Single(), ByVal scale As Single) As RectangleF
            Dim rc As RectangleF = RectangleF.Empty
            For i As Integer = 0 To rows.Length - 1
                If rows(i) < span.Row OrElse rows(i) >= span.Row + span.RowCount Then Continue For
                For j As Integer = 0 To cols.Length - 1
                    If cols(j) < span.Column OrElse cols(j) >= span.Column + span.ColumnCount Then Continue For
                    Dim one As New RectangleF(xs(j), ys(i), s.ColumnWidth(cols(j)) * scale, s.RowHeight(rows(i)) * scale)
                    rc = If(rc.IsEmpty, one, RectangleF.Union(rc, one))
                Next
            Next
            Return rc
        End Function

        ''' <summary>Draws the given rows and columns at the given positions, for the screen and the
        ''' printer alike: back colour, value or check box, then grid lines and borders. scale turns
        ''' screen pixels into the target's units; fontScale enlarges the fonts (the zoom).</summary>
        Friend Shared Sub PaintCells(ByVal g As Graphics, ByVal s As SheetView, ByVal rows As Integer(), ByVal ys As Single(),
                                     ByVal cols As Integer(), ByVal xs As Single(), ByVal font As Font, ByVal gridLines As Boolean,
                                     Optional ByVal scale As Single = 1, Optional ByVal fontScale As Single = 1)
            Dim placed As New List(Of KeyValuePair(Of Point, RectangleF))
            Dim done As New HashSet(Of Point)
            For i As Integer = 0 To rows.Length - 1
                For j As Integer = 0 To cols.Length - 1
                    Dim span = If(s.GetSpanCell(rows(i), cols(j)), New Model.CellRange(rows(i), cols(j), 1, 1))
                    Dim cell As New Point(span.Column, span.Row)
                    If done.Add(cell) Then placed.Add(New KeyValuePair(Of Point, RectangleF)(cell, SpanRect(s, span, rows, ys, cols, xs, scale)))
                Next
            Next
            Dim fonts As New Dictionary(Of Font, Font)
            For Each kv In placed
                PaintCell(g, s, kv.Key.Y, kv.Key.X, kv.Value, font, scale, fontScale, fonts)
            Next
            For Each f In fonts.Values
                f.Dispose()
            Next
            For Each kv In placed
                Dim rc = kv.Value
                If gridLines Then
                    g.DrawLine(Pens.LightGray, rc.Right, rc.Top, rc.Right, rc.Bottom)
                    g.DrawLine(Pens.LightGray, rc.Left, rc.Bottom, rc.Right, rc.Bottom)
                End If
                Dim b = s.Data(kv.Key.Y, kv.Key.X).Border
                If b Is Nothing OrElse b.Thickness <= 0 Then Continue For
                Using p As New Pen(b.Color, b.Thickness * scale)
                    If b.Left Then g.DrawLine(p, rc.Left, rc.Top, rc.Left, rc.Bottom)
                    If b.Top Then g.DrawLine(p, rc.Left, rc.Top, rc.Right, rc.Top)
                    If b.Right Then g.DrawLine(p, rc.Right, rc.Top, rc.Right, rc.Bottom)
                    If b.Bottom Then g.DrawLine(p, rc.Left, rc.Bottom, rc.Right, rc.Bottom)
                End Using
            Next
        End Sub

        Private Shared Sub PaintCell(ByVal g As Graphics, ByVal s As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal rc As RectangleF,
                                     ByVal font As Font, ByVal scale As Single, ByVal fontScale As Single, ByVal fonts As Dictionary(Of Font, Font))
            Dim d = s.Data(row, column)
            Using back As New SolidBrush(If(d.BackColor.IsEmpty, Color.White, d.BackColor))
                g.FillRectangle(back, rc)
            End Using
            Dim h As StringAlignment = Align(d.HAlign = CellHorizontalAlignment.Left, d.HAlign = CellHorizontalAlignment.Right,
                                             If(TypeOf d.CellType Is NumberCellType, StringAlignment.Far,
                                                If(TypeOf d.CellType Is CheckBoxCellType, StringAlignment.Center, StringAlignment.Near)))
            Dim v As StringAlignment = Align(d.VAlign = CellVerticalAlignment.Top, d.VAlign = CellVerticalAlignment.Bottom, StringAlignment.Center)
            Dim fore As Color = If(d.ForeColor.IsEmpty, Color.Black, d.ForeColor)
            If TypeOf d.CellType Is CheckBoxCellType Then
                Dim n As Single = 13 * scale, m As Single = 2 * scale
                Dim x As Single = If(h = StringAlignment.Near, rc.X + m, If(h = StringAlignment.Far, rc.Right - n - m, rc.X + (rc.Width - n) / 2))
                Dim y As Single = If(v = StringAlignment.Near, rc.Y + m, If(v = StringAlignment.Far, rc.Bottom - n - m, rc.Y + (rc.Height - n) / 2))
                g.FillRectangle(Brushes.White, x, y, n, n)
                Using p As New Pen(Color.DimGray, scale)
                    g.DrawRectangle(p, x, y, n - scale, n - scale)
                End Using
                If d.Value IsNot Nothing AndAlso CBool(d.Value) Then
                    Using p As New Pen(fore, 2 * scale)
                        g.DrawLines(p, {New PointF(x + n * 0.23F, y + n * 0.46F), New PointF(x + n * 0.38F, y + n * 0.69F), New PointF(x + n * 0.77F, y + n * 0.23F)})
                    End Using
                End If
                Return
            End If
            Dim text As String = s.GetText(row, column)
            If text = "" Then Return
            Dim ct = d.CellType
            Using sf As New StringFormat With {.Alignment = h, .LineAlignment = v, .Trimming = StringTrimming.None},
                  br As New SolidBrush(fore)
                If ct IsNot Nothing AndAlso ct.TextOrientation = TextOrientation.TextTopDown Then
                    text = String.Join(vbLf, text.ToCharArray())
                ElseIf Not (TypeOf ct Is TextCellType AndAlso DirectCast(ct, TextCellType).WordWrap) Then
                    sf.FormatFlags = StringFormatFlags.NoWrap
                End If
                Dim f As Font = If(d.Font, font)
                If fontScale <> 1 Then
                    If Not fonts.ContainsKey(f) Then fonts(f) = New Font(f.FontFamily, f.SizeInPoints * fontScale, f.Style, GraphicsUnit.Point)
                    f = fonts(f)
                End If
                g.DrawString(text, f, br, New RectangleF(rc.X + 2 * scale, rc.Y + scale, rc.Width - 4 * scale, rc.Height - 2 * scale), sf)
            End Using
        End Sub

        Private Shared Function Align(ByVal near As Boolean, ByVal far As Boolean, ByVal general As StringAlignment) As StringAlignment
            Return If(near, StringAlignment.Near, If(far, StringAlignment.Far, general))
        End Function

#End Region

#Region "アクティブセル"

        ''' <summary>The one place the active cell changes: ends editing, raises LeaveCell and
        ''' EnterCell, scrolls the cell into view and, with EditModePermanent, edits it.</summary>
        Friend Sub SetActive(ByVal s As SheetView, ByVal row As Integer, ByVal column As Integer)
            If s IsNot ActiveSheet OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then
                s.StoreActive(row, column)
                Return
            End If
            Dim span = s.GetSpanCell(row, column)
            If span IsNot Nothing Then row = span.Row : column = span.Column
            Dim moved As Boolean = row <> s.ActiveRowIndex OrElse column <> s.ActiveColumnIndex
            If moved Then
                If Not EndEdit(True) Then EndEdit(False)
                OnLeaveCell(New LeaveCellEventArgs(s.ActiveRowIndex, s.ActiveColumnIndex, row, column))
                s.StoreActive(row, column)
            End If
            EnsureVisible(s.ActiveRowIndex, s.ActiveColumnIndex)
            If moved Then OnEnterCell(New EnterCellEventArgs(s.ActiveRowIndex, s.ActiveColumnIndex))
            If EditModePermanent AndAlso ContainsFocus AndAlso _editing Is Nothing Then BeginEdit(False)
        End Sub

        ''' <summary>Default moves: arrows step one cell, Enter goes down, Tab right, Shift+Tab left,
        ''' skipping hidden lines and the inside of spans. SingleSelect moves whole rows.</summary>
        Protected Overridable Sub MoveActive(ByVal keyData As Keys)
            Dim s = ActiveSheet
            Dim r As Integer = s.ActiveRowIndex, c As Integer = s.ActiveColumnIndex
            Dim span = If(s.GetSpanCell(r, c), New Model.CellRange(r, c, 1, 1))
            Select Case keyData
                Case Keys.Up : r = StepLine(s, True, span.Row, -1)
                Case Keys.Down, Keys.Enter : r = StepLine(s, True, span.Row + span.RowCount - 1, 1)
                Case Keys.Left, Keys.Shift Or Keys.Tab
                    If s.OperationMode = OperationMode.SingleSelect Then Return
                    c = StepLine(s, False, span.Column, -1)
                Case Keys.Right, Keys.Tab
                    If s.OperationMode = OperationMode.SingleSelect Then Return
                    c = StepLine(s, False, span.Column + span.ColumnCount - 1, 1)
            End Select
            s.SetActiveCell(r, c)
        End Sub

        ''' <summary>The next shown line from index in the direction, or index itself at the edge.</summary>
        Private Shared Function StepLine(ByVal s As SheetView, ByVal isRow As Boolean, ByVal index As Integer, ByVal dir As Integer) As Integer
            Dim count As Integer = If(isRow, s.RowCount, s.ColumnCount)
            Dim i As Integer = index + dir
            Do While i >= 0 AndAlso i < count
                If If(isRow, s.RowHeight(i), s.ColumnWidth(i)) > 0 Then Return i
                i += dir
            Loop
            Return Math.Max(0, index)
        End Function

#End Region

#Region "編集"

        Friend Function CanEdit(ByVal row As Integer, ByVal column As Integer) As Boolean
            Dim s = ActiveSheet
            Dim d = s.Data(row, column)
            Return s.OperationMode = OperationMode.Normal AndAlso Not d.Locked AndAlso Not TypeOf d.CellType Is CheckBoxCellType
        End Function

        ''' <summary>Lays the editor over the active cell. initialText replaces the cell's text (a
        ''' typed character); dropDown opens the list of a combo cell.</summary>
        Protected Friend Function BeginEdit(ByVal dropDown As Boolean, Optional ByVal initialText As String = Nothing) As Boolean
            Dim s = ActiveSheet
            If _editing IsNot Nothing OrElse s Is Nothing OrElse Not IsHandleCreated OrElse Not Visible Then Return False
            If s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return False
            Dim r As Integer = s.ActiveRowIndex, c As Integer = s.ActiveColumnIndex
            If Not CanEdit(r, c) Then Return False
            EnsureVisible(r, c)
            Dim rc = CellRect(r, c)
            If rc.IsEmpty Then Return False
            Dim d = s.Data(r, c)
            Dim font As Font = If(d.Font, Me.Font)
            Dim back As Color = If(d.BackColor.IsEmpty, Color.White, d.BackColor)
            _editRow = r : _editColumn = c
            _editText = s.GetText(r, c)
            If TypeOf d.CellType Is ComboBoxCellType Then
                Dim ct = DirectCast(d.CellType, ComboBoxCellType)
                If _combo Is Nothing Then
                    _combo = New ComboEditor With {.Spread = Me, .Visible = False}
                    AddHandler _combo.SelectedIndexChanged, AddressOf ComboCommitted
                    Controls.Add(_combo)
                End If
                _combo.Font = font
                _combo.Items.Clear()
                If ct.Items IsNot Nothing Then _combo.Items.AddRange(ct.Items)
                _combo.SelectedIndex = ct.IndexOf(d.Value)
                _editing = _combo
            Else
                If _editor Is Nothing Then
                    _editor = New GeneralEditor With {.Spread = Me, .Visible = False}
                    Controls.Add(_editor)
                End If
                Dim ct = If(d.CellType, New BaseCellType)
                With _editor
                    .Font = font
                    .BackColor = back
                    .ForeColor = If(d.ForeColor.IsEmpty, Color.Black, d.ForeColor)
                    .TextAlign = If(d.HAlign = CellHorizontalAlignment.Center, HorizontalAlignment.Center,
                                 If(d.HAlign = CellHorizontalAlignment.Right OrElse (d.HAlign = CellHorizontalAlignment.General AndAlso TypeOf ct Is NumberCellType),
                                    HorizontalAlignment.Right, HorizontalAlignment.Left))
                    Dim text = TryCast(ct, TextCellType)
                    .Multiline = text IsNot Nothing AndAlso text.Multiline
                    .MaxLength = If(text IsNot Nothing AndAlso text.MaxLength > 0, text.MaxLength, 32767)
                    .ImeMode = ct.ImeMode
                    .AcceptsArrowKeys = ct.AcceptsArrowKeys
                    .Number = TryCast(ct, NumberCellType)
                    .MarginTop = 0
                    .MarginRight = 0
                    .Text = If(initialText, _editText)
                End With
                _editing = _editor
            End If
            PlaceEditor(rc)
            _editing.Visible = True
            _editing.Focus()
            If _editing Is _editor Then
                If initialText Is Nothing AndAlso EditModeReplace Then _editor.SelectAll() Else _editor.Select(_editor.TextLength, 0)
            End If
            OnEditModeOn(EventArgs.Empty)
            If dropDown AndAlso _editing Is _combo Then _combo.DroppedDown = True
            Return True
        End Function

        Private Sub PlaceEditor(ByVal rc As Rectangle)
            If _editing Is _editor Then
                _editor.Place(rc)
            ElseIf _editing IsNot Nothing Then
                _combo.SetBounds(rc.X, rc.Y + Math.Max(0, (rc.Height - _combo.Height) \ 2), rc.Width, _combo.Height)
            End If
        End Sub

        ''' <summary>Ends editing. With commit the typed text becomes the value (Change is raised if it
        ''' differs); a number outside its range is refused and editing goes on (returns False).</summary>
        Protected Friend Function EndEdit(ByVal commit As Boolean) As Boolean
            If _editing Is Nothing Then Return True
            Dim s = ActiveSheet
            Dim changed As Boolean = False
            If commit AndAlso _editing Is _editor Then
                Dim d = s.Data(_editRow, _editColumn, True)
                Dim value As Object = If(d.CellType, New BaseCellType).Parse(_editor.Text)
                If TypeOf d.CellType Is NumberCellType AndAlso Not DirectCast(d.CellType, NumberCellType).InRange(value) Then
                    Media.SystemSounds.Beep.Play()
                    _editor.SelectAll()
                    Return False
                End If
                If If(d.CellType, New BaseCellType).Format(value) <> _editText Then
                    d.Value = value
                    changed = True
                End If
            End If
            Dim ctl = _editing
            _editing = Nothing
            If ctl.ContainsFocus Then Focus()
            ctl.Visible = False
            OnEditModeOff(EventArgs.Empty)
            Invalidate()
            If changed Then OnChange(New ChangeEventArgs(_editRow, _editColumn))
            Return True
        End Function

        ''' <summary>A choice in the list (by mouse or keys) becomes the cell value at once.</summary>
        Private Sub ComboCommitted(ByVal sender As Object, ByVal e As EventArgs)
            If _editing IsNot _combo Then Return
            Dim d = ActiveSheet.Data(_editRow, _editColumn, True)
            d.Value = DirectCast(d.CellType, ComboBoxCellType).ValueAt(_combo.SelectedIndex)
            Invalidate()
            OnComboSelChange(New EditorNotifyEventArgs(_editRow, _editColumn))
            OnChange(New ChangeEventArgs(_editRow, _editColumn))
        End Sub

        Private Sub ToggleCheck(ByVal row As Integer, ByVal column As Integer)
            Dim d = ActiveSheet.Data(row, column, True)
            d.Value = Not (d.Value IsNot Nothing AndAlso CBool(d.Value))
            Invalidate()
            OnChange(New ChangeEventArgs(row, column))
        End Sub

        Friend Shared Function NumberCharOk(ByVal ct As NumberCellType, ByVal ch As Char) As Boolean
            Return Char.IsControl(ch) OrElse Char.IsDigit(ch) OrElse (ch = "."c AndAlso ct.DecimalPlaces > 0) OrElse (ch = "-"c AndAlso ct.MinimumValue < 0)
        End Function

#End Region

#Region "マウス・キーボード"

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not ContainsFocus Then Focus()
            Dim s = ActiveSheet
            Dim r, c As Integer
            ' HitTest only accepts points inside the cell area, so clicks on the row or column
            ' headers raise no CellClick in this stub. Spread also raises CellClick for header
            ' clicks and marks them in its event arguments.
            If s Is Nothing OrElse Not HitTest(e.Location, r, c) Then Return
            If Not EndEdit(True) Then Return
            Dim ce As New CellClickEventArgs(r, c, e.Button)
            OnCellClick(ce)
            If ce.Cancel Then Return
            s.SetActiveCell(r, If(s.OperationMode = OperationMode.SingleSelect, s.ActiveColumnIndex, c))
            If e.Button <> MouseButtons.Left OrElse s.OperationMode <> OperationMode.Normal OrElse s.ActiveRowIndex <> r OrElse s.ActiveColumnIndex <> c Then Return
            Dim d = s.Data(r, c)
            If TypeOf d.CellType Is CheckBoxCellType Then
                If Not d.Locked Then ToggleCheck(r, c)
            ElseIf TypeOf d.CellType Is ComboBoxCellType Then
                If _editing Is Nothing Then BeginEdit(True) Else _combo.DroppedDown = True
            ElseIf e.Clicks > 1 Then
                BeginEdit(False)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If ActiveSheet IsNot Nothing Then ScrollTo(_topRow - Math.Sign(e.Delta) * 3, _leftColumn)
        End Sub

        ''' <summary>Focus given to the grid goes on to its editor; with EditModePermanent editing starts.</summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            BeginInvoke(New Action(
                Sub()
                    If _editing IsNot Nothing Then
                        If Focused Then _editing.Focus()
                    ElseIf EditModePermanent AndAlso Focused Then
                        BeginEdit(False)
                    End If
                End Sub))
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Not EndEdit(True) Then EndEdit(False)
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _editing IsNot Nothing Then ScrollTo(_topRow, _leftColumn)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim s = ActiveSheet
            If e.Handled OrElse _editing IsNot Nothing OrElse s Is Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            Dim ct = TryCast(s.Data(s.ActiveRowIndex, s.ActiveColumnIndex).CellType, NumberCellType)
            If TypeOf s.Data(s.ActiveRowIndex, s.ActiveColumnIndex).CellType Is ComboBoxCellType Then Return
            If ct IsNot Nothing AndAlso Not NumberCharOk(ct, e.KeyChar) Then Return
            e.Handled = BeginEdit(False, e.KeyChar.ToString())
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If (_editing Is Nothing OrElse Not _editing.ContainsFocus) AndAlso HandleKey(keyData, False) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>A key pressed in the grid or its editor: first the input maps (WhenFocused only
        ''' when the grid itself has the focus), then ProcessSpreadKey.</summary>
        Friend Function HandleKey(ByVal keyData As Keys, ByVal fromEditor As Boolean) As Boolean
            Dim s = ActiveSheet
            If s Is Nothing Then Return False
            Dim action As Object = FindAction(InputMapMode.WhenAncestorOfFocused, s.OperationMode, keyData)
            If action Is Nothing AndAlso Not fromEditor Then action = FindAction(InputMapMode.WhenFocused, s.OperationMode, keyData)
            If action IsNot Nothing AndAlso PerformAction(CStr(action)) Then Return True
            Return ProcessSpreadKey(keyData)
        End Function

        Private Function FindAction(ByVal mode As InputMapMode, ByVal operationMode As OperationMode, ByVal keyData As Keys) As Object
            Dim map As InputMap = Nothing
            Return If(_inputMaps.TryGetValue(mode & "/" & operationMode, map), map.Find(keyData), Nothing)
        End Function

        ''' <summary>Runs an input-map action; a derived grid adds its own action names.</summary>
        Protected Overridable Function PerformAction(ByVal action As String) As Boolean
            ' Only this one action name is carried out in this stub. Any other name returns False,
            ' and the key falls through to ProcessSpreadKey. Spread's own action set covers
            ' moving, editing and clipboard actions through its input maps.
            If action <> SpreadActions.ClipboardCopyAsStringSkipHidden Then Return False
            Dim s = ActiveSheet
            Dim text As String = s.GetText(s.ActiveRowIndex, s.ActiveColumnIndex)
            If s.OperationMode = OperationMode.SingleSelect Then
                text = String.Join(vbTab, Enumerable.Range(0, s.ColumnCount).Where(Function(c) s.ColumnWidth(c) > 0).Select(Function(c) s.GetText(s.ActiveRowIndex, c)))
            End If
            If text = "" Then Clipboard.Clear() Else Clipboard.SetText(text)
            Return True
        End Function

        ''' <summary>Keys the grid handles itself: Escape cancels editing, F2 starts it, Space ticks a
        ''' check box; Enter, Tab and the arrows commit the edit and move (MoveActive).</summary>
        Protected Overridable Function ProcessSpreadKey(ByVal keyData As Keys) As Boolean
            Dim s = ActiveSheet
            If s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return False
            Select Case keyData
                Case Keys.Escape
                    If _editing Is Nothing Then Return False
                    EndEdit(False)
                    Return True
                Case Keys.F2
                    Return _editing Is Nothing AndAlso BeginEdit(False)
                Case Keys.Space
                    Dim d = s.Data(s.ActiveRowIndex, s.ActiveColumnIndex)
                    If _editing IsNot Nothing OrElse d.Locked OrElse Not TypeOf d.CellType Is CheckBoxCellType Then Return False
                    ToggleCheck(s.ActiveRowIndex, s.ActiveColumnIndex)
                    Return True
                Case Keys.Enter, Keys.Tab, Keys.Shift Or Keys.Tab, Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    If (keyData = Keys.Left OrElse keyData = Keys.Right) AndAlso _editing Is _editor AndAlso _editor IsNot Nothing AndAlso
                       _editor.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.Text Then Return False
                    If EndEdit(True) Then MoveActive(keyData)
                    Return True
            End Select
            Return False
        End Function

#End Region

    End Class

End Namespace
