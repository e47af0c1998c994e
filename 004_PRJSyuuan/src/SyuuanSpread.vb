''' <summary>
''' 週案の画面のスプレッドの基底 (SenkaKamokuSpread・Kamoku2Spread などが使う分だけ)。
''' </summary>
Public Class SyuuanSpread
    Inherits ComSpread.ComSpread

    ''' <summary>セルのフォント</summary>
    Public Const C_FONTNAME As String = "ＭＳ ゴシック"
    ''' <summary>見出しの行の背景色</summary>
    Public Shared ReadOnly CLR_ヘッダ As Color = Color.FromArgb(255, 230, 200)
    ''' <summary>集計行の背景色</summary>
    Public Shared ReadOnly CLR_集計行 As Color = Color.FromArgb(220, 235, 255)

    ''' <summary>シートを空にし、行・列の見出しを隠す (派生クラスが行と列を作る)。</summary>
    Public Overridable Sub Initialize()
        ' Reset returns the sheet to its default state, so calling Initialize again starts from an
        ' empty sheet instead of adding to an earlier layout.
        ActiveSheet.Reset()
        ' With both header bars hidden, the first data cell sits at the control's top-left corner.
        ActiveSheet.ColumnHeader.Visible = False
        ActiveSheet.RowHeader.Visible = False
    End Sub

    ''' <summary>1 つのセルをチェックボックスセルにする。</summary>
    Public Overloads Sub CustomCellSetCheck(ByVal intRow As Integer, ByVal intCol As Integer,
                                            ByVal hAlign As FarPoint.Win.Spread.CellHorizontalAlignment, ByVal vAlign As FarPoint.Win.Spread.CellVerticalAlignment,
                                            ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
        ' The row and column are passed as both corners of the range overload, so the range covers
        ' exactly one cell; the text overload below does the same.
        CustomCellSetCheck(intRow, intCol, intRow, intCol, hAlign, vAlign, blnLocked, blnTabStop)
    End Sub

    ''' <summary>1 つのセルを文字セルにする。</summary>
    Public Overloads Sub CustomCellSetText(ByVal intRow As Integer, ByVal intCol As Integer,
                                           ByVal hAlign As FarPoint.Win.Spread.CellHorizontalAlignment, ByVal vAlign As FarPoint.Win.Spread.CellVerticalAlignment,
                                           ByVal orientation As FarPoint.Win.TextOrientation, ByVal blnMultiline As Boolean, ByVal blnWordWrap As Boolean,
                                           ByVal strFontName As String, ByVal sngFontSize As Single, ByVal style As FontStyle,
                                           ByVal ime As ImeMode, ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
        CustomCellSetText(intRow, intCol, intRow, intCol, hAlign, vAlign, orientation, blnMultiline, blnWordWrap, strFontName, sngFontSize, style, ime, blnLocked, blnTabStop)
    End Sub

    ''' <summary>
    ''' スプレッドを表示中の行・列が収まる大きさにし、画面 f をその分だけ広げる (縮める)。
    ''' blnHScroll・blnVScroll が True ならスクロールバーの分を空ける。
    ''' </summary>
    Public Sub SetSpreadAndFormSize(ByVal f As Form, ByVal blnHScroll As Boolean, ByVal blnVScroll As Boolean)
        ' The width is 2 plus the width of the visible columns plus, when asked, one vertical
        ' scrollbar. For example, columns 300 wide with a 17-pixel scrollbar give 2 + 300 + 17 =
        ' 319.
        Dim w As Integer = 2 + VisibleColumnsWidth() + If(blnVScroll, SystemInformation.VerticalScrollBarWidth, 0)
        Dim h As Integer = 2 + VisibleRowsHeight() + If(blnHScroll, SystemInformation.HorizontalScrollBarHeight, 0)
        ' The form's client area changes by the difference between the new and current spread
        ' size, so the space around the spread stays the same. This line must run before Me.Size
        ' changes, because it reads the old Me.Width and Me.Height. Continuing the example, a
        ' spread now 200 wide widens the form by 119.
        f.ClientSize = New Size(f.ClientSize.Width + w - Me.Width, f.ClientSize.Height + h - Me.Height)
        Me.Size = New Size(w, h)
    End Sub

End Class
