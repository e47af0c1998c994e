' Stand-in for FarPoint Spread (grid control): the small types around the grid - enums, borders,
' event arguments, key maps and the renderer and scroll-bar settings the designers assign.
Namespace FarPoint.Win

    Public Enum TextOrientation
        Auto
        TextHorizontal
        TextTopDown
    End Enum

    ''' <summary>A cell border: one colour and thickness, drawn on the chosen sides.</summary>
    Public Class LineBorder
        Public Sub New(ByVal color As Color, ByVal thickness As Integer, ByVal left As Boolean, ByVal top As Boolean,
                       ByVal right As Boolean, ByVal bottom As Boolean)
            Me.Color = color
            Me.Thickness = thickness
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
        Public ReadOnly Property Color As Color
        Public ReadOnly Property Thickness As Integer
        Public ReadOnly Property Left As Boolean
        Public ReadOnly Property Top As Boolean
        Public ReadOnly Property Right As Boolean
        Public ReadOnly Property Bottom As Boolean
    End Class

End Namespace

Namespace FarPoint.Win.SuperEdit

    ''' <summary>Who takes the arrow keys while a cell is edited: InNoEditMode moves between cells,
    ''' Text keeps Left/Right inside the text.</summary>
    Public Enum AcceptsArrowKeys
        InNoEditMode
        Text
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    ''' <summary>A block of cells, e.g. the span that covers a cell.</summary>
    Public Class CellRange
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer
        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= Row AndAlso r < Row + RowCount AndAlso c >= Column AndAlso c < Column + ColumnCount
        End Function
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    ''' <summary>Normal edits cells; SingleSelect selects whole rows; ReadOnly only moves.</summary>
    Public Enum OperationMode
        Normal
        [ReadOnly]
        SingleSelect
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum

    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    ' Settings the designers assign; the grid stores them and draws as it always does.
    Public Enum BorderCollapse
        Separate
        Collapse
    End Enum

    Public Enum SplitBoxPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum ScrollBarTrackPolicy
        Off
        Vertical
        Horizontal
        Both
    End Enum

    Public Enum SpreadPanningMode
        Off
        Vertical
        Horizontal
        Both
    End Enum

    Public Class FocusIndicatorRenderer
        Public Sub New(ByVal color As Color, ByVal thickness As Integer)
            Me.Color = color
            Me.Thickness = thickness
        End Sub
        Public ReadOnly Property Color As Color
        Public ReadOnly Property Thickness As Integer
    End Class

    ''' <summary>Frames the active cell in one colour; thickness 0 shows no frame.</summary>
    Public Class SolidFocusIndicatorRenderer
        Inherits FocusIndicatorRenderer
        Public Sub New(ByVal color As Color, ByVal thickness As Integer)
            MyBase.New(color, thickness)
        End Sub
    End Class

    Public Class DefaultFocusIndicatorRenderer
        Inherits FocusIndicatorRenderer
        Public Sub New(ByVal thickness As Integer)
            MyBase.New(Color.Black, thickness)
        End Sub
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(ByVal buttons As String)
            Me.Buttons = buttons
        End Sub
        Public ReadOnly Property Buttons As String
    End Class

    ''' <summary>Designer settings of a scroll bar (the bar itself is a plain WinForms one).</summary>
    Public Class FpScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String = ""
        Public Property Renderer As Object
        Public Property TabIndex As Integer
    End Class

    Public Class Keystroke
        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            KeyData = keyCode Or modifiers
        End Sub
        Public Sub New(ByVal keyChar As Char)
            KeyData = CType(AscW(Char.ToUpperInvariant(keyChar)), Keys)
        End Sub
        Public ReadOnly Property KeyData As Keys
    End Class

    ''' <summary>Keys bound to actions: a SpreadActions name, or a name the derived grid knows.</summary>
    Public Class InputMap
        Private ReadOnly _map As New Dictionary(Of Keys, Object)
        ''' <summary>The default map the designer copies; kept, since the grid handles those keys itself.</summary>
        Public Property Parent As InputMap
        Public Sub Put(ByVal keystroke As Keystroke, ByVal action As Object)
            _map(keystroke.KeyData) = action
        End Sub
        ''' <summary>
        ''' Looks only in this map's own keys and never in Parent, unlike FarPoint's InputMap.Get,
        ''' which also searches the parent map; a key bound nowhere here gives Nothing.
        ''' </summary>
        Friend Function Find(ByVal keyData As Keys) As Object
            Dim action As Object = Nothing
            _map.TryGetValue(keyData, action)
            Return action
        End Function
    End Class

    Public NotInheritable Class SpreadActions
        Public Const ClipboardCopyAsStringSkipHidden As String = "ClipboardCopyAsStringSkipHidden"
        ' The grid's default keys (an input map's Parent): the grid handles these keys itself.
        Public Const CancelEditing As String = "CancelEditing", ClearCell As String = "ClearCell", ClipboardCopy As String = "ClipboardCopy", ClipboardCut As String = "ClipboardCut"
        Public Const ClipboardPasteAll As String = "ClipboardPasteAll", ComboShowList As String = "ComboShowList", DateTimeNow As String = "DateTimeNow", ExtendToFirstCell As String = "ExtendToFirstCell"
        Public Const ExtendToFirstColumn As String = "ExtendToFirstColumn", ExtendToLastCell As String = "ExtendToLastCell", ExtendToLastColumn As String = "ExtendToLastColumn", ExtendToNextColumnVisual As String = "ExtendToNextColumnVisual"
        Public Const ExtendToNextPageOfColumns As String = "ExtendToNextPageOfColumns", ExtendToNextPageOfRows As String = "ExtendToNextPageOfRows", ExtendToNextRow As String = "ExtendToNextRow", ExtendToPreviousColumnVisual As String = "ExtendToPreviousColumnVisual"
        Public Const ExtendToPreviousPageOfColumns As String = "ExtendToPreviousPageOfColumns", ExtendToPreviousPageOfRows As String = "ExtendToPreviousPageOfRows", ExtendToPreviousRow As String = "ExtendToPreviousRow", MoveToFirstCell As String = "MoveToFirstCell"
        Public Const MoveToFirstColumn As String = "MoveToFirstColumn", MoveToLastCell As String = "MoveToLastCell", MoveToLastColumn As String = "MoveToLastColumn", MoveToNextColumnVisual As String = "MoveToNextColumnVisual"
        Public Const MoveToNextColumnWrap As String = "MoveToNextColumnWrap", MoveToNextPageOfColumns As String = "MoveToNextPageOfColumns", MoveToNextPageOfRows As String = "MoveToNextPageOfRows", MoveToNextRow As String = "MoveToNextRow"
        Public Const MoveToPreviousColumnVisual As String = "MoveToPreviousColumnVisual", MoveToPreviousColumnWrap As String = "MoveToPreviousColumnWrap", MoveToPreviousPageOfColumns As String = "MoveToPreviousPageOfColumns", MoveToPreviousPageOfRows As String = "MoveToPreviousPageOfRows"
        Public Const MoveToPreviousRow As String = "MoveToPreviousRow", Redo As String = "Redo", SelectColumn As String = "SelectColumn", SelectRow As String = "SelectRow"
        Public Const SelectSheet As String = "SelectSheet", ShowSubEditor As String = "ShowSubEditor", StartEditing As String = "StartEditing", StartEditingFormula As String = "StartEditingFormula"
        Public Const StopEditing As String = "StopEditing", Undo As String = "Undo"
    End Class

    Public MustInherit Class SpreadCellEventArgs
        Inherits EventArgs
        Protected Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class ChangeEventArgs
        Inherits SpreadCellEventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits SpreadCellEventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class EnterCellEventArgs
        Inherits SpreadCellEventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class LeaveCellEventArgs
        Inherits SpreadCellEventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal newRow As Integer, ByVal newColumn As Integer)
            MyBase.New(row, column)
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
    End Class

    ''' <summary>Raised on a mouse press over a cell, before the cell becomes active.
    ''' Cancel keeps the active cell where it is.</summary>
    Public Class CellClickEventArgs
        Inherits SpreadCellEventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal button As MouseButtons)
            MyBase.New(row, column)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As MouseButtons
        Public Property Cancel As Boolean
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal dialog As PrintPreviewDialog, ByVal control As PrintPreviewControl)
            PreviewDialog = dialog
            PreviewControl = control
        End Sub
        Public ReadOnly Property PreviewDialog As PrintPreviewDialog
        Public ReadOnly Property PreviewControl As PrintPreviewControl
    End Class

End Namespace
