' Stand-in for FarPoint Spread (grid control): a sheet - its cells, rows, columns, spans, active
' cell and print settings. Cells(r, c) and Cells(r1, c1, r2, c2) give a Cell that reads the first
' cell of its block and writes every cell of it; Rows and Columns work the same way.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Serialized designer content; kept as given.</summary>
        <Serializable>
        Public Class DocumentModels
        End Class

        ''' <summary>The column header (RowCount rows of Size pixels) or the row header (ColumnCount
        ''' columns of Size pixels); the other count stays 1.</summary>
        Public Class Header
            Public Property Visible As Boolean = True
            Public Property RowCount As Integer = 1
            Public Property ColumnCount As Integer = 1
            Public Property Size As Integer
            ' Designer setting (header columns resizable by the user); kept, changes nothing here.
            Public ReadOnly Property Columns As New HeaderColumns

            ''' <summary>Height of the column header or width of the row header; 0 when hidden.</summary>
            Public ReadOnly Property Extent As Integer
                Get
                    Return If(Visible, Size * RowCount * ColumnCount, 0)
                End Get
            End Property

            Friend Sub Reset()
                Visible = True
                RowCount = 1
                ColumnCount = 1
            End Sub
        End Class

        Public Class HeaderColumns
            Public ReadOnly Property [Default] As New HeaderColumn
        End Class

        Public Class HeaderColumn
            Public Property Resizable As Boolean = True
        End Class

        Friend Class CellData
            Public Value, Tag As Object
            Public BackColor, ForeColor As Color
            Public Font As Font
            Public Locked As Boolean
            Public TabStop As Boolean = True
            Public RowSpan As Integer = 1
            Public ColumnSpan As Integer = 1
            Public CellType As BaseCellType
            Public HAlign As CellHorizontalAlignment
            Public VAlign As CellVerticalAlignment
            Public Border As LineBorder
        End Class

        Friend Class LineData
            Public Size As Single
            Public Visible As Boolean = True
            Public Tag As Object
        End Class

        Friend Const DefaultRowHeight As Single = 20
        Friend Const DefaultColumnWidth As Single = 60
        Private Shared ReadOnly NoCell As New CellData

        Friend Owner As FpSpread
        Private ReadOnly _cellMap As New Dictionary(Of Long, CellData)
        Private ReadOnly _rowMap As New Dictionary(Of Integer, LineData)
        Private ReadOnly _colMap As New Dictionary(Of Integer, LineData)
        Private _spans As List(Of CellRange)
        Friend ReadOnly ColumnBreaks As New HashSet(Of Integer)
        Private _rowCount, _columnCount, _frozenRows, _frozenColumns, _activeRow, _activeColumn As Integer
        Private _operationMode As OperationMode

        Public Sub New()
            Cells = New CellAccess(Me)
            Rows = New RowAccess(Me)
            Columns = New ColumnAccess(Me)
        End Sub

        Public ReadOnly Property Cells As CellAccess
        Public ReadOnly Property Rows As RowAccess
        Public ReadOnly Property Columns As ColumnAccess
        Public ReadOnly Property ColumnHeader As New Header With {.Size = 20}
        Public ReadOnly Property RowHeader As New Header With {.Size = 35}
        Public Property PrintInfo As New PrintInfo
        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As ReferenceStyle
        Public Property AllowGroup As Boolean
        Public Property RestrictRows As Boolean
        Public Property RestrictColumns As Boolean
        ''' <summary>
        ''' DocumentModels is an empty class in this stub, so Models carries nothing. In Spread this
        ''' object holds the sheet's data, style and span models. Here that work is done by the
        ''' sheet's own cell, row and column dictionaries.
        ''' </summary>
        Public Property Models As DocumentModels

        ''' <summary>Back to an empty sheet with default settings.</summary>
        Public Sub Reset()
            _cellMap.Clear()
            _rowMap.Clear()
            _colMap.Clear()
            ColumnBreaks.Clear()
            _spans = Nothing
            _rowCount = 0 : _columnCount = 0 : _frozenRows = 0 : _frozenColumns = 0
            _activeRow = 0 : _activeColumn = 0
            _operationMode = OperationMode.Normal
            ColumnHeader.Reset()
            RowHeader.Reset()
            PrintInfo = New PrintInfo
            Changed()
        End Sub

        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(ByVal value As Integer)
                _rowCount = Math.Max(0, value)
                Trim()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(ByVal value As Integer)
                _columnCount = Math.Max(0, value)
                Trim()
            End Set
        End Property

        Public Property FrozenRowCount As Integer
            Get
                Return _frozenRows
            End Get
            Set(ByVal value As Integer)
                _frozenRows = value
                Changed()
            End Set
        End Property

        Public Property FrozenColumnCount As Integer
            Get
                Return _frozenColumns
            End Get
            Set(ByVal value As Integer)
                _frozenColumns = value
                Changed()
            End Set
        End Property

        Public Property OperationMode As OperationMode
            Get
                Return _operationMode
            End Get
            Set(ByVal value As OperationMode)
                If value <> OperationMode.Normal AndAlso Owner IsNot Nothing Then Owner.EndEdit(True)
                _operationMode = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
        End Property

        Public ReadOnly Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return If(_rowCount = 0 OrElse _columnCount = 0, Nothing, Cells(_activeRow, _activeColumn))
            End Get
        End Property

        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer)
            If Owner IsNot Nothing Then Owner.SetActive(Me, row, column) Else StoreActive(row, column)
        End Sub

        ''' <summary>The span that covers the cell, or Nothing.</summary>
        Public Function GetSpanCell(ByVal row As Integer, ByVal column As Integer) As CellRange
            If _spans Is Nothing Then
                ' A span whose first cell lies inside an earlier span (top-left first) is ignored.
                _spans = New List(Of CellRange)
                For Each kv In _cellMap.Where(Function(x) x.Value.RowSpan > 1 OrElse x.Value.ColumnSpan > 1).OrderBy(Function(x) x.Key)
                    Dim r As Integer = CInt(kv.Key >> 32), c As Integer = CInt(kv.Key And &HFFFFFFFFL)
                    If _spans.Any(Function(x) x.Contains(r, c)) Then Continue For
                    _spans.Add(New CellRange(r, c, kv.Value.RowSpan, kv.Value.ColumnSpan))
                Next
            End If
            For Each span In _spans
                If span.Contains(row, column) Then Return span
            Next
            Return Nothing
        End Function

        ''' <summary>Forces (or removes) a page break before the column when printing.</summary>
        Public Sub SetColumnPageBreak(ByVal column As Integer, ByVal value As Boolean)
            If value Then ColumnBreaks.Add(column) Else ColumnBreaks.Remove(column)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit have empty bodies in this stub. Settings made between them take
        ''' effect and raise Changed at once. ISupportInitialize provides for holding them back
        ''' until EndInit, and this stub does not.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

#Region "内部"

        Friend Sub StoreActive(ByVal row As Integer, ByVal column As Integer)
            _activeRow = Math.Max(0, Math.Min(row, _rowCount - 1))
            _activeColumn = Math.Max(0, Math.Min(column, _columnCount - 1))
        End Sub

        Friend Sub Changed(Optional ByVal spans As Boolean = False)
            If spans Then _spans = Nothing
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Private Sub Trim()
            For Each key In _cellMap.Keys.Where(Function(k) (k >> 32) >= _rowCount OrElse (k And &HFFFFFFFFL) >= _columnCount).ToList()
                _cellMap.Remove(key)
            Next
            For Each key In _rowMap.Keys.Where(Function(k) k >= _rowCount).ToList()
                _rowMap.Remove(key)
            Next
            For Each key In _colMap.Keys.Where(Function(k) k >= _columnCount).ToList()
                _colMap.Remove(key)
            Next
            StoreActive(_activeRow, _activeColumn)
            Changed(True)
        End Sub

        Friend Function Data(ByVal row As Integer, ByVal column As Integer, Optional ByVal create As Boolean = False) As CellData
            Dim key As Long = (CLng(row) << 32) Or CLng(column)
            Dim d As CellData = Nothing
            If _cellMap.TryGetValue(key, d) Then Return d
            If Not create Then Return NoCell
            d = New CellData
            _cellMap(key) = d
            Return d
        End Function

        Friend Function Line(ByVal isRow As Boolean, ByVal index As Integer, Optional ByVal create As Boolean = False) As LineData
            Dim map = If(isRow, _rowMap, _colMap)
            Dim d As LineData = Nothing
            If map.TryGetValue(index, d) Then Return d
            d = New LineData With {.Size = If(isRow, DefaultRowHeight, DefaultColumnWidth)}
            If create Then map(index) = d
            Return d
        End Function

        ''' <summary>Shown size in pixels; 0 when hidden.</summary>
        Friend Function RowHeight(ByVal row As Integer) As Integer
            Dim d = Line(True, row)
            Return If(d.Visible, CInt(d.Size), 0)
        End Function

        Friend Function ColumnWidth(ByVal column As Integer) As Integer
            Dim d = Line(False, column)
            Return If(d.Visible, CInt(d.Size), 0)
        End Function

        Friend Function GetText(ByVal row As Integer, ByVal column As Integer) As String
            Dim d = Data(row, column)
            Return If(d.CellType, New BaseCellType).Format(d.Value)
        End Function

        Friend Function ParseText(ByVal row As Integer, ByVal column As Integer, ByVal text As String) As Object
            Return If(Data(row, column).CellType, New BaseCellType).Parse(text)
        End Function

#End Region

    End Class

    ''' <summary>Sheet.Cells: Cells(row, column) or Cells(row1, column1, row2, column2).</summary>
    Public Class CellAccess
        Private ReadOnly _sheet As SheetView
        Friend Sub New(ByVal sheet As SheetView)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(_sheet, row, column, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Get
                Return New Cell(_sheet, row, column, row2, column2)
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            _sheet = sheet
            _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return _r1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return _c1
            End Get
        End Property

        Private ReadOnly Property D As SheetView.CellData
            Get
                Return _sheet.Data(_r1, _c1)
            End Get
        End Property

        Private Sub SetAll(ByVal action As Action(Of SheetView.CellData, Integer, Integer), Optional ByVal spans As Boolean = False)
            For r As Integer = _r1 To _r2
                For c As Integer = _c1 To _c2
                    action(_sheet.Data(r, c, True), r, c)
                Next
            Next
            _sheet.Changed(spans)
        End Sub

        Public Property Value As Object
            Get
                Return D.Value
            End Get
            Set(ByVal v As Object)
                SetAll(Sub(d, r, c) d.Value = v)
            End Set
        End Property

        Public Property Text As String
            Get
                Return _sheet.GetText(_r1, _c1)
            End Get
            Set(ByVal v As String)
                SetAll(Sub(d, r, c) d.Value = _sheet.ParseText(r, c, v))
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return D.Tag
            End Get
            Set(ByVal v As Object)
                SetAll(Sub(d, r, c) d.Tag = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return D.BackColor
            End Get
            Set(ByVal v As Color)
                SetAll(Sub(d, r, c) d.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return D.ForeColor
            End Get
            Set(ByVal v As Color)
                SetAll(Sub(d, r, c) d.ForeColor = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return D.Font
            End Get
            Set(ByVal v As Font)
                SetAll(Sub(d, r, c) d.Font = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return D.Locked
            End Get
            Set(ByVal v As Boolean)
                SetAll(Sub(d, r, c) d.Locked = v)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Return D.TabStop
            End Get
            Set(ByVal v As Boolean)
                SetAll(Sub(d, r, c) d.TabStop = v)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return D.RowSpan
            End Get
            Set(ByVal v As Integer)
                SetAll(Sub(d, r, c) d.RowSpan = Math.Max(1, v), True)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return D.ColumnSpan
            End Get
            Set(ByVal v As Integer)
                SetAll(Sub(d, r, c) d.ColumnSpan = Math.Max(1, v), True)
            End Set
        End Property

        ''' <summary>Setting a block gives every cell the same cell-type object.</summary>
        Public Property CellType As BaseCellType
            Get
                Return D.CellType
            End Get
            Set(ByVal v As BaseCellType)
                SetAll(Sub(d, r, c) d.CellType = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return D.HAlign
            End Get
            Set(ByVal v As CellHorizontalAlignment)
                SetAll(Sub(d, r, c) d.HAlign = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return D.VAlign
            End Get
            Set(ByVal v As CellVerticalAlignment)
                SetAll(Sub(d, r, c) d.VAlign = v)
            End Set
        End Property

        Public Property Border As LineBorder
            Get
                Return D.Border
            End Get
            Set(ByVal v As LineBorder)
                SetAll(Sub(d, r, c) d.Border = v)
            End Set
        End Property
    End Class

    ''' <summary>Sheet.Rows: Rows(i) or Rows(first, last).</summary>
    Public Class RowAccess
        Private ReadOnly _sheet As SheetView
        Friend Sub New(ByVal sheet As SheetView)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return New Row(_sheet, index, index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal first As Integer, ByVal last As Integer) As Row
            Get
                Return New Row(_sheet, first, last)
            End Get
        End Property
    End Class

    ''' <summary>Sheet.Columns: Columns(i) or Columns(first, last).</summary>
    Public Class ColumnAccess
        Private ReadOnly _sheet As SheetView
        Friend Sub New(ByVal sheet As SheetView)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return New Column(_sheet, index, index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal first As Integer, ByVal last As Integer) As Column
            Get
                Return New Column(_sheet, first, last)
            End Get
        End Property
    End Class

    ''' <summary>Common part of Row and Column: a run of lines read at its first and written to all.</summary>
    Public MustInherit Class SheetLine
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _isRow As Boolean
        Private ReadOnly _first, _last As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal isRow As Boolean, ByVal first As Integer, ByVal last As Integer)
            _sheet = sheet : _isRow = isRow : _first = first : _last = last
        End Sub

        Friend Property Size As Single
            Get
                Return _sheet.Line(_isRow, _first).Size
            End Get
            Set(ByVal v As Single)
                SetAll(Sub(d) d.Size = v)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _sheet.Line(_isRow, _first).Visible
            End Get
            Set(ByVal v As Boolean)
                SetAll(Sub(d) d.Visible = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return _sheet.Line(_isRow, _first).Tag
            End Get
            Set(ByVal v As Object)
                SetAll(Sub(d) d.Tag = v)
            End Set
        End Property

        Private Sub SetAll(ByVal action As Action(Of SheetView.LineData))
            For i As Integer = _first To _last
                action(_sheet.Line(_isRow, i, True))
            Next
            _sheet.Changed()
        End Sub
    End Class

    Public Class Row
        Inherits SheetLine
        Friend Sub New(ByVal sheet As SheetView, ByVal first As Integer, ByVal last As Integer)
            MyBase.New(sheet, True, first, last)
        End Sub
        Public Property Height As Single
            Get
                Return Size
            End Get
            Set(ByVal value As Single)
                Size = value
            End Set
        End Property
    End Class

    Public Class Column
        Inherits SheetLine
        Friend Sub New(ByVal sheet As SheetView, ByVal first As Integer, ByVal last As Integer)
            MyBase.New(sheet, False, first, last)
        End Sub
        Public Property Width As Single
            Get
                Return Size
            End Get
            Set(ByVal value As Single)
                Size = value
            End Set
        End Property
    End Class

    ''' <summary>FpSpread.Sheets. A sheet added here belongs to that grid.</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)

        Private ReadOnly _owner As FpSpread
        Friend Sub New(ByVal owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.Invalidate()
        End Sub
    End Class

End Namespace
