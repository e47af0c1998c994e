Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace Global.ComSpread

    ''' <summary>
    ''' 週案システム共通のスプレッド。
    ''' FpSpread に、セルの一括設定（CustomCellSet～）、入力セルだけを巡るカーソル移動とペアスプレッドへの移動、
    ''' 入力中セルの背景色、クリップボードからの貼り付け、元に戻す（Ctrl+Z）を加える。
    ''' 入力セル = TabStop が True でロックされていない、表示中のセル（結合セルは先頭だけ）。
    ''' </summary>
    Public Class ComSpread
        Inherits FpSpread

#Region "列挙型"

        ''' <summary>先頭の入力セルから、さらに前へ移動しようとしたときの動作</summary>
        Public Enum 先頭セルアクション
            なし        ' 移動しない
            セル選択    ' 最後の入力セルへ回る
            ターゲットへ = なし
            ' 画面の設計が使う名前 (どれも先頭の入力セルに留まる)
            無し = なし : 先頭へ移動 = なし : 先頭セル = なし : 先頭列選択 = なし : 先頭行選択 = なし
        End Enum

        ''' <summary>最後の入力セルから、さらに先へ移動しようとしたときの動作</summary>
        Public Enum 最終セルアクション
            なし        ' 移動しない
            セル選択    ' 先頭の入力セルへ回る
            移動しない = なし
            ' 画面の設計が使う名前 (どれも最後の入力セルに留まる)
            無し = なし : 最終へ移動 = なし : 最終セル = なし : 最終列選択 = なし : 最終行選択 = なし
        End Enum

        ''' <summary>Enter・Tab キーで進む向き</summary>
        Public Enum カーソル方向
            通常        ' EnterKeyAction・TabKeyAction に従う
            右          ' 右へ（行末では次の行へ）
            下          ' 下へ（列末では次の列へ）
            ''' <summary>
            ''' Same value as 下; either name selects downward movement.
            ''' </summary>
            Down = 下
        End Enum

        ''' <summary>
        ''' Direction for the key properties below and for MoveNext; Reverse maps each to its
        ''' opposite for Shift+Tab.
        ''' </summary>
        Public Enum 移動方向
            上
            下
            左
            右
        End Enum

#End Region

#Region "メンバー"

        ''' <summary>入力中（アクティブな入力セル）の背景色</summary>
        Private Shared ReadOnly CLR_ACTIVE As Color = Color.FromArgb(255, 255, 128)

        ''' <summary>セルの本来の背景色（CustomSaveBackColor～で保存、CustomResetBackColor で戻す）</summary>
        Private ReadOnly _BackColors As New Dictionary(Of Point, Color)

        ''' <summary>元に戻す：操作ごとに {行, 列, 元の値} の組</summary>
        Private ReadOnly _Undo As New Stack(Of List(Of Object()))
        ''' <summary>
        ''' Value of the active cell on entry or after its last change; OnChange stores it as the
        ''' old value in the undo record.
        ''' </summary>
        Private _EnterValue As Object
        ''' <summary>
        ''' True while CustomUndo replays values through OnChange, so the replay is not pushed back
        ''' onto _Undo.
        ''' </summary>
        Private _Undoing As Boolean

        ''' <summary>セル・編集中テキストの右クリックメニュー（元に戻す・切り取り・コピー・貼り付け）</summary>
        Protected ReadOnly em As New ContextMenuStrip

        Public Event PasteItemExec(ByVal sender As Object, ByVal e As PasteItemExecEventArgs)
        Public Event CustomCellCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>
        ''' The menu is built once and attached by default; SetContextMenu can detach it.
        ''' </summary>
        Public Sub New()
            em.Items.Add("元に戻す(&U)", Nothing, Sub() CustomUndo())
            em.Items.Add(New ToolStripSeparator)
            em.Items.Add("切り取り(&T)", Nothing, Sub() CopyCell(True))
            em.Items.Add("コピー(&C)", Nothing, Sub() CopyCell(False))
            em.Items.Add("貼り付け(&P)", Nothing, Sub() PasteClipboard(False))
            Me.ContextMenuStrip = em
        End Sub

#End Region

#Region "プロパティ"

        ''' <summary>
        ''' H settings apply to left/right moves and V settings to up/down moves. Only セル選択 wraps to
        ''' the other end; every other member equals なし and leaves the cursor where it is. They are
        ''' consulted only when PairSpread is Nothing.
        ''' </summary>
        Public Property FirstExecActionH As 先頭セルアクション
        Public Property FirstExecActionV As 先頭セルアクション
        Public Property LastExecActionH As 最終セルアクション
        Public Property LastExecActionV As 最終セルアクション
        ''' <summary>
        ''' Overrides the direction of Enter and Tab (through KeyDirection) but not of the arrow
        ''' keys; 通常 keeps EnterKeyAction and TabKeyAction.
        ''' </summary>
        Public Property MoveCellAction As カーソル方向
        Public Property EnterKeyAction As 移動方向 = 移動方向.下
        Public Property TabKeyAction As 移動方向 = 移動方向.右
        Public Property UpKeyAction As 移動方向 = 移動方向.上
        Public Property DownKeyAction As 移動方向 = 移動方向.下

        ''' <summary>Enter キーでカーソルを移動するか（False なら確定だけ）</summary>
        Public Property EnterMove As Boolean = True

        ''' <summary>最後（先頭）の入力セルから先へ進むと、こちらの先頭（最後）の入力セルへ移る</summary>
        Public Property PairSpread As ComSpread

        ''' <summary>貼り付けが最終行をあふれたとき、残りの行を貼り付ける先（先頭行から）</summary>
        Public Property PasteNextSpread As ComSpread

        ''' <summary>Ctrl+V（右クリックの貼り付け）でクリップボードの内容をセルへ貼り付けるか</summary>
        Public Property ClipboardPasteFlg As Boolean = True

        ''' <summary>利用者がセルの値を変えると True になる（入力・貼り付け・元に戻す）</summary>
        Public Property CellModified As Boolean

        ''' <summary>編集中のセル（編集していないときは Nothing）</summary>
        Public Property EditCell As Cell

        ''' <summary>右クリックで em を出すか</summary>
        Public Property SetContextMenu As Boolean
            Get
                ' True only when em itself is attached; any other menu reads as False.
                Return Me.ContextMenuStrip Is em
            End Get
            Set(ByVal value As Boolean)
                Me.ContextMenuStrip = If(value, em, Nothing)
            End Set
        End Property

        ' 画面設計時に設定される値。このクラスでは保持するだけで、動作は変えない。
        Public Property ExcelPaste As Boolean
        Public Property PasteFromExcel As Boolean
        Public Property ScrollBarControl As Boolean
        Public Property SubjectWordWrapStaRow As Integer()
        Public Property SubjectWordWrapEndRow As Integer()
        Public Property SubjectWordWrapPairMoveRow As Integer = -1
        Public Property TangenWordWrapStaColumn As Integer()
        Public Property TangenWordWrapEndColumn As Integer()

#End Region

#Region "セルの一括設定"

        ''' <summary>
        ''' 範囲のセルを文字セルにする（セルごとに CustomTextCellType を作る）。
        ''' intMaxLength は入力できる文字数（0 は制限なし）。
        ''' </summary>
        Public Sub CustomCellSetText(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                                     ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                                     ByVal orientation As TextOrientation, ByVal blnMultiline As Boolean, ByVal blnWordWrap As Boolean,
                                     ByVal strFontName As String, ByVal sngFontSize As Single, ByVal style As FontStyle,
                                     ByVal ime As ImeMode, ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean,
                                     Optional ByVal intMaxLength As Integer = 0)
            ' One Font object is shared by every cell of the range, while each cell gets its own
            ' cell type instance. If intRow2 is below intRow1 or intCol2 below intCol1, the loops
            ' do not run.
            Dim font As New Font(strFontName, sngFontSize, style)
            For r As Integer = intRow1 To intRow2
                For c As Integer = intCol1 To intCol2
                    SetCell(r, c, New CustomTextCellType With {.TextOrientation = orientation, .Multiline = blnMultiline,
                            .WordWrap = blnWordWrap, .ImeMode = ime, .MaxLength = intMaxLength}, hAlign, vAlign, font, blnLocked, blnTabStop)
                Next
            Next
        End Sub

        ''' <summary>
        ''' 範囲のセルを数値セルにする（値は Decimal、dblMin～dblMax、小数 intDecimalPlaces 桁、blnSeparator で桁区切り）。
        ''' </summary>
        Public Sub CustomCellSetNumber(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                                       ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                                       ByVal orientation As TextOrientation, ByVal blnSeparator As Boolean,
                                       ByVal dblMin As Double, ByVal dblMax As Double, ByVal intDecimalPlaces As Integer,
                                       ByVal strFontName As String, ByVal sngFontSize As Single, ByVal style As FontStyle,
                                       ByVal ime As ImeMode, ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
            Dim font As New Font(strFontName, sngFontSize, style)
            For r As Integer = intRow1 To intRow2
                For c As Integer = intCol1 To intCol2
                    ' MinimumValue and MaximumValue are also what PasteLines checks to reject
                    ' pasted numbers out of range.
                    SetCell(r, c, New CustomNumberCellType With {.TextOrientation = orientation, .ShowSeparator = blnSeparator,
                            .MinimumValue = dblMin, .MaximumValue = dblMax, .DecimalPlaces = intDecimalPlaces, .ImeMode = ime},
                            hAlign, vAlign, font, blnLocked, blnTabStop)
                Next
            Next
        End Sub

        ''' <summary>
        ''' 範囲のセルをコンボセルにする。strItems が表示、strItemData が値（editorValue で値の種類を選ぶ）。
        ''' </summary>
        Public Sub CustomCellSetCombo(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                                      ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                                      ByVal strItems As String(), ByVal strItemData As String(), ByVal editorValue As EditorValue,
                                      ByVal strFontName As String, ByVal sngFontSize As Single, ByVal style As FontStyle,
                                      ByVal ime As ImeMode, ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
            Dim font As New Font(strFontName, sngFontSize, style)
            For r As Integer = intRow1 To intRow2
                For c As Integer = intCol1 To intCol2
                    ' The arrays are cloned for each cell, so later changes to the caller's arrays
                    ' do not reach the cells; Nothing for either array fails at Clone.
                    SetCell(r, c, New CustomComboBoxCellType With {.Items = CType(strItems.Clone(), String()),
                            .ItemData = CType(strItemData.Clone(), String()), .EditorValue = editorValue, .ImeMode = ime},
                            hAlign, vAlign, font, blnLocked, blnTabStop)
                Next
            Next
        End Sub

        ''' <summary>範囲のセルをチェックボックスセルにする（値は True/False）。</summary>
        Public Sub CustomCellSetCheck(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                                      ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                                      ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
            For r As Integer = intRow1 To intRow2
                For c As Integer = intCol1 To intCol2
                    ' Font is passed as Nothing, so SetCell keeps each cell's existing font.
                    SetCell(r, c, New CustomCheckBoxCellType, hAlign, vAlign, Nothing, blnLocked, blnTabStop)
                Next
            Next
        End Sub

        ''' <summary>範囲のセルに罫線だけを設定する（指定した辺）。</summary>
        Public Sub CustomCellSetLineOnly(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer,
                                         ByVal lineColor As Color, ByVal intThickness As Integer,
                                         ByVal blnLeft As Boolean, ByVal blnTop As Boolean, ByVal blnRight As Boolean, ByVal blnBottom As Boolean)
            ' A single border object is set on the whole range; cell types and other properties
            ' stay as they are.
            ActiveSheet.Cells(intRow1, intCol1, intRow2, intCol2).Border = New LineBorder(lineColor, intThickness, blnLeft, blnTop, blnRight, blnBottom)
        End Sub

        Private Sub SetCell(ByVal r As Integer, ByVal c As Integer, ByVal cellType As BaseCellType,
                            ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                            ByVal font As Font, ByVal blnLocked As Boolean, ByVal blnTabStop As Boolean)
            ' Overwrites the cell's type, alignment, Locked and TabStop; Locked and TabStop
            ' together decide whether IsInputCell counts the cell.
            With ActiveSheet.Cells(r, c)
                .CellType = cellType
                .HorizontalAlignment = hAlign
                .VerticalAlignment = vAlign
                If font IsNot Nothing Then .Font = font
                .Locked = blnLocked
                .TabStop = blnTabStop
            End With
        End Sub

        ''' <summary>表示中の行の高さの合計</summary>
        Protected Function VisibleRowsHeight() As Integer
            Dim s = ActiveSheet
            ' Hidden rows are left out; each height is rounded by CInt before summing.
            Return Enumerable.Range(0, s.RowCount).Where(Function(r) s.Rows(r).Visible).Sum(Function(r) CInt(s.Rows(r).Height))
        End Function

        ''' <summary>表示中の列の幅の合計</summary>
        Protected Function VisibleColumnsWidth() As Integer
            Dim s = ActiveSheet
            Return Enumerable.Range(0, s.ColumnCount).Where(Function(c) s.Columns(c).Visible).Sum(Function(c) CInt(s.Columns(c).Width))
        End Function

        ''' <summary>
        ''' 表示幅（行ヘッダ・縦スクロールバーを除く）に列幅の合計が合うよう、指定した列の幅を均等に増減する。
        ''' </summary>
        Public Sub ArrangeColumnWidth(ByVal ParamArray intCols As Integer())
            Dim s = ActiveSheet
            If intCols.Length = 0 Then Return
            Dim height As Integer = VisibleRowsHeight()
            ' Available width is the client width, less 2 for any border style other than None,
            ' less the row header extent.
            Dim width As Integer = ClientSize.Width - If(BorderStyle = BorderStyle.None, 0, 2) - s.RowHeader.Extent
            ' The vertical scroll bar width is also taken off when the policy is Always, or when
            ' it is AsNeeded and the visible rows are taller than the client height below the
            ' column header.
            If VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse
               (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso height > ClientSize.Height - s.ColumnHeader.Extent) Then
                width -= SystemInformation.VerticalScrollBarWidth
            End If
            Dim diff As Integer = width - VisibleColumnsWidth()
            For i As Integer = 0 To intCols.Length - 1
                ' Floor differences spread diff so the parts sum exactly to diff: diff 10 over 3
                ' columns gives 3, 3, 4, and diff -10 gives -4, -3, -3. Math.Max keeps each width
                ' at 10 or more, and once it clamps, the total no longer matches.
                Dim add As Integer = CInt(Math.Floor(diff * (i + 1) / intCols.Length) - Math.Floor(diff * i / intCols.Length))
                s.Columns(intCols(i)).Width = Math.Max(10, s.Columns(intCols(i)).Width + add)
            Next
        End Sub

#End Region

#Region "背景色"

        ''' <summary>全セルの今の背景色を本来の色として保存する。</summary>
        Public Sub CustomSaveBackColorAll()
            ' Replaces the saved original color of every cell, but keeps the saved one for any
            ' cell currently shown in the active color.
            For r As Integer = 0 To ActiveSheet.RowCount - 1
                CustomSaveBackColorRow(r)
            Next
        End Sub

        ''' <summary>1行のセルの今の背景色を本来の色として保存する。</summary>
        Public Sub CustomSaveBackColorRow(ByVal intRow As Integer)
            For c As Integer = 0 To ActiveSheet.ColumnCount - 1
                Dim color As Color = ActiveSheet.Cells(intRow, c).BackColor
                ' 入力中の色は保存しない（本来の色を残す）
                If color = CLR_ACTIVE AndAlso _BackColors.ContainsKey(New Point(c, intRow)) Then Continue For
                ' The key is (column, row). A cell that shows CLR_ACTIVE but has no saved entry
                ' yet is stored with CLR_ACTIVE as its original color.
                _BackColors(New Point(c, intRow)) = color
            Next
        End Sub

        ''' <summary>セルの背景色を、保存した本来の色に戻す。</summary>
        Public Sub CustomResetBackColor(ByVal cell As Cell)
            Dim color As Color
            ' Cells with no saved color are left untouched, and so is Nothing.
            If cell IsNot Nothing AndAlso _BackColors.TryGetValue(New Point(cell.Column, cell.Row), color) Then cell.BackColor = color
        End Sub

        ''' <summary>入力セルを入力中の色にする（本来の色は保存しておく）。</summary>
        Private Sub Highlight(ByVal cell As Cell)
            ' Only input cells are highlighted. The original color is saved only when the key is
            ' new, so a color set by code afterwards is replaced on leave unless
            ' CustomSaveBackColorRow or CustomSaveBackColorAll is called again.
            If cell Is Nothing OrElse Not IsInputCell(cell.Row, cell.Column) Then Return
            Dim check = TryCast(cell.CellType, CustomCheckBoxCellType)
            ' Checkbox cells with ChangeBackColor False keep their own color.
            If check IsNot Nothing AndAlso Not check.ChangeBackColor Then Return
            Dim key As New Point(cell.Column, cell.Row)
            If Not _BackColors.ContainsKey(key) Then _BackColors(key) = cell.BackColor
            cell.BackColor = CLR_ACTIVE
        End Sub

        Protected Overrides Sub OnEnterCell(ByVal e As EnterCellEventArgs)
            ' Captured before the base raises EnterCell, so the undo record has the value from
            ' before any edit in this cell.
            _EnterValue = ActiveSheet.Cells(e.Row, e.Column).Value
            ' A cell activated while focus is elsewhere gets no highlight; OnEnter draws it once
            ' focus arrives.
            If ContainsFocus Then Highlight(ActiveSheet.Cells(e.Row, e.Column))
            MyBase.OnEnterCell(e)
        End Sub

        Protected Overrides Sub OnLeaveCell(ByVal e As LeaveCellEventArgs)
            ' Restores the cell being left whether or not the control has focus.
            CustomResetBackColor(ActiveSheet.Cells(e.Row, e.Column))
            MyBase.OnLeaveCell(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            ' Focus arriving highlights the current active cell; OnLeave restores it when focus
            ' goes.
            If ActiveSheet IsNot Nothing Then Highlight(ActiveSheet.ActiveCell)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            If ActiveSheet IsNot Nothing Then CustomResetBackColor(ActiveSheet.ActiveCell)
        End Sub

#End Region

#Region "編集"

        ''' <summary>編集中のテキストボックスで矢印キーをどう扱うかを、派生クラスが決める（既定はセルの設定のまま）。</summary>
        Protected Overridable Sub AcceptsArrowKeys(ByVal ge As GeneralEditor)
        End Sub

        Protected Overrides Sub OnEditModeOn(ByVal e As EventArgs)
            ' Set before the base raises EditModeOn, so handlers can read EditCell.
            EditCell = ActiveSheet.ActiveCell
            ' The hook runs only when the editor is a GeneralEditor.
            If TypeOf EditingControl Is GeneralEditor Then AcceptsArrowKeys(DirectCast(EditingControl, GeneralEditor))
            MyBase.OnEditModeOn(e)
        End Sub

        Protected Overrides Sub OnEditModeOff(ByVal e As EventArgs)
            EditCell = Nothing
            MyBase.OnEditModeOff(e)
        End Sub

        ''' <summary>値の変更：元に戻すための記録、CellModified、チェックボックスなら CustomCellCheckedChanged。</summary>
        Protected Overrides Sub OnChange(ByVal e As ChangeEventArgs)
            ' Pushes a one-entry group {row, column, value before the change}. Example: a cell
            ' entered with 5, changed to 7 and then to 9, pushes {r, c, 5} and then {r, c, 7},
            ' because _EnterValue is refreshed after each change.
            If Not _Undoing Then _Undo.Push(New List(Of Object()) From {New Object() {e.Row, e.Column, _EnterValue}})
            CellModified = True
            MyBase.OnChange(e)
            ' Raised after the base OnChange, and for checkbox cells only.
            If TypeOf ActiveSheet.Cells(e.Row, e.Column).CellType Is CustomCheckBoxCellType Then RaiseEvent CustomCellCheckedChanged(Me, EventArgs.Empty)
            _EnterValue = ActiveSheet.Cells(e.Row, e.Column).Value
        End Sub

        ''' <summary>
        ''' 元に戻す。編集中に文字を変えていれば編集前の文字に戻し、そうでなければ最後の変更（入力・貼り付け）を取り消す。
        ''' </summary>
        Private Sub CustomUndo()
            Dim s = ActiveSheet
            If s Is Nothing OrElse s.ActiveCell Is Nothing Then Return
            Dim ed = TryCast(EditingControl, TextBoxBase)
            ' While the editor holds uncommitted text, undo only reverts that text to the cell's
            ' committed text and leaves _Undo untouched.
            If ed IsNot Nothing AndAlso ed.Text <> s.ActiveCell.Text Then
                ed.Text = s.ActiveCell.Text
                ed.SelectAll()
                Return
            End If
            If _Undo.Count = 0 Then Return
            Dim group = _Undo.Pop()
            ' Moves to the first cell of the group and calls EndEdit before the saved values are
            ' written back.
            CustomSetActiveCell(CInt(group(0)(0)), CInt(group(0)(1)), False)
            EndEdit(False)
            _Undoing = True
            Try
                ' A paste group restores every cell it changed in one step.
                For Each u In group
                    s.Cells(CInt(u(0)), CInt(u(1))).Value = u(2)
                    ' OnChange is called for each restored cell so CellModified and the checkbox
                    ' event follow; _Undoing keeps it from pushing a new group.
                    OnChange(New ChangeEventArgs(CInt(u(0)), CInt(u(1))))
                Next
            Finally
                ' Reset in Finally, so a failing write cannot leave recording switched off.
                _Undoing = False
            End Try
            ' OnChange left _EnterValue at the last replayed cell's value, so it is read again
            ' from the active cell.
            _EnterValue = s.ActiveCell.Value
        End Sub

        ''' <summary>アクティブセルを移し（入力中の色も移る）、blnEdit なら編集を始める。</summary>
        Public Sub CustomSetActiveCell(ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnEdit As Boolean)
            ActiveSheet.SetActiveCell(intRow, intCol)
            ' Editing starts only when it is not already in progress.
            If blnEdit AndAlso Not EditMode Then BeginEdit(False)
        End Sub

#End Region

#Region "キー操作"

        ''' <summary>入力マップの独自アクション（Ctrl+Z、Tab・Enter・↓・↑ での入力セル移動）</summary>
        Protected Overrides Function PerformAction(ByVal action As String) As Boolean
            Select Case action
                ' Action names not listed fall through to the base; the four move actions behave
                ' as pressing Tab, Enter, Down or Up.
                Case "CustomUndoAction"
                    CustomUndo()
                    Return True
                Case "CustomSimpleActionNextTab"
                    Return ProcessSpreadKey(Keys.Tab)
                Case "CustomSimpleActionNextEnter"
                    Return ProcessSpreadKey(Keys.Enter)
                Case "CustomSimpleActionNextDown"
                    Return ProcessSpreadKey(Keys.Down)
                Case "CustomSimpleActionNextUp"
                    Return ProcessSpreadKey(Keys.Up)
            End Select
            Return MyBase.PerformAction(action)
        End Function

        Protected Overrides Function ProcessSpreadKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Control Or Keys.V
                    ' PasteClipboard returns False when pasting is off, there is no active sheet,
                    ' the clipboard has no text, or a single value is pasted while editing; in
                    ' those cases the base handles the key.
                    If PasteClipboard(True) Then Return True
                Case Keys.Control Or Keys.Z
                    ' While editing, Ctrl+Z is left to the base; otherwise the control's own undo
                    ' stack is used.
                    If EditingControl Is Nothing Then
                        CustomUndo()
                        Return True
                    End If
            End Select
            Return MyBase.ProcessSpreadKey(keyData)
        End Function

        ''' <summary>Enter・Tab・矢印キーで次の入力セルへ（行選択モードでは既定の移動）。</summary>
        Protected Overrides Sub MoveActive(ByVal keyData As Keys)
            ' Walking through input cells applies only in Normal operation mode.
            If ActiveSheet.OperationMode <> OperationMode.Normal Then
                MyBase.MoveActive(keyData)
                Return
            End If
            Select Case keyData
                Case Keys.Enter
                    ' With EnterMove False, Enter moves nowhere here.
                    If EnterMove Then MoveNext(KeyDirection(EnterKeyAction))
                Case Keys.Tab
                    MoveNext(KeyDirection(TabKeyAction))
                Case Keys.Shift Or Keys.Tab
                    ' Shift+Tab reverses the resolved Tab direction: with MoveCellAction 下, Tab
                    ' goes down and Shift+Tab goes up.
                    MoveNext(Reverse(KeyDirection(TabKeyAction)))
                Case Keys.Up
                    ' Up and Down use their own settings and ignore MoveCellAction; Left and Right
                    ' are fixed.
                    MoveNext(UpKeyAction)
                Case Keys.Down
                    MoveNext(DownKeyAction)
                Case Keys.Left
                    MoveNext(移動方向.左)
                Case Keys.Right
                    MoveNext(移動方向.右)
                Case Else
                    MyBase.MoveActive(keyData)
            End Select
        End Sub

        Private Function KeyDirection(ByVal keyAction As 移動方向) As 移動方向
            Select Case MoveCellAction
                Case カーソル方向.右 : Return 移動方向.右
                Case カーソル方向.下 : Return 移動方向.下
                ' 通常 returns the key's own setting.
                Case Else : Return keyAction
            End Select
        End Function

        Private Shared Function Reverse(ByVal dir As 移動方向) As 移動方向
            Select Case dir
                Case 移動方向.上 : Return 移動方向.下
                Case 移動方向.下 : Return 移動方向.上
                Case 移動方向.左 : Return 移動方向.右
                ' Else covers 右.
                Case Else : Return 移動方向.左
            End Select
        End Function

        ''' <summary>
        ''' 次の入力セルへ移る。横は行ごと（左→右、上の行から）、縦は列ごと（上→下、左の列から）の順。
        ''' 端まで来たら、ペアスプレッドがあればそちらへ、なければ先頭・最終セルアクションに従う。
        ''' </summary>
        Private Sub MoveNext(ByVal dir As 移動方向)
            Dim s = ActiveSheet
            Dim vertical As Boolean = dir = 移動方向.上 OrElse dir = 移動方向.下
            Dim forward As Boolean = dir = 移動方向.下 OrElse dir = 移動方向.右
            ' Cells are numbered in walking order. Vertically, pos = column × RowCount + row, so
            ' with 10 rows, row 9 of column 2 is 29 and the next is 30, which is row 0 of column
            ' 3. Horizontally, pos = row × ColumnCount + column, so with 5 columns, row 1 column 4
            ' is 9 and the next is 10, which is row 2 column 0.
            Dim pos As Integer = If(vertical, s.ActiveColumnIndex * s.RowCount + s.ActiveRowIndex, s.ActiveRowIndex * s.ColumnCount + s.ActiveColumnIndex)
            Dim target As Integer = FindInput(pos, forward, vertical)
            If target < 0 Then
                ' With a pair set, the wrap settings are ignored: focus moves there, and that
                ' control's first (forward) or last input cell in the same order becomes active.
                If PairSpread IsNot Nothing Then
                    PairSpread.Focus()
                    PairSpread.ActivateEnd(forward, vertical)
                    Return
                End If
                ' Wraps only when the action for this end and orientation is セル選択; otherwise the
                ' cursor stays.
                Dim wrap As Boolean = If(forward, If(vertical, LastExecActionV, LastExecActionH) = 最終セルアクション.セル選択,
                                         If(vertical, FirstExecActionV, FirstExecActionH) = 先頭セルアクション.セル選択)
                If wrap Then ActivateEnd(forward, vertical)
                Return
            End If
            Dim p = CellAt(target, vertical)
            CustomSetActiveCell(p.Y, p.X, False)
        End Sub

        ''' <summary>先頭（forward）または最後の入力セルをアクティブにする。</summary>
        Private Sub ActivateEnd(ByVal forward As Boolean, ByVal vertical As Boolean)
            Dim s = ActiveSheet
            ' Starting just outside the range, at -1 forward or at total backward, makes the
            ' search begin at the first or last cell. With no input cell, nothing changes.
            Dim target As Integer = FindInput(If(forward, -1, s.RowCount * s.ColumnCount), forward, vertical)
            If target < 0 Then Return
            Dim p = CellAt(target, vertical)
            CustomSetActiveCell(p.Y, p.X, False)
        End Sub

        Private Function FindInput(ByVal pos As Integer, ByVal forward As Boolean, ByVal vertical As Boolean) As Integer
            Dim total As Integer = ActiveSheet.RowCount * ActiveSheet.ColumnCount
            Dim p As Integer = pos + If(forward, 1, -1)
            ' Linear scan from pos in one direction; with an empty sheet total is 0, the loop
            ' never runs, and CellAt never divides by zero.
            Do While p >= 0 AndAlso p < total
                Dim cell = CellAt(p, vertical)
                If IsInputCell(cell.Y, cell.X) Then Return p
                p += If(forward, 1, -1)
            Loop
            Return -1
        End Function

        ''' <summary>並び順の位置からセル（X = 列、Y = 行）</summary>
        Private Function CellAt(ByVal p As Integer, ByVal vertical As Boolean) As Point
            Dim s = ActiveSheet
            ' Inverse of the numbering in MoveNext: vertical position 30 with 10 rows gives X 3, Y
            ' 0.
            Return If(vertical, New Point(p \ s.RowCount, p Mod s.RowCount), New Point(p Mod s.ColumnCount, p \ s.ColumnCount))
        End Function

        Private Function IsInputCell(ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim s = ActiveSheet
            ' Hidden rows or columns, and cells covered by a span other than its top-left cell,
            ' are never input cells.
            If Not s.Rows(r).Visible OrElse Not s.Columns(c).Visible Then Return False
            Dim span = s.GetSpanCell(r, c)
            If span IsNot Nothing AndAlso (span.Row <> r OrElse span.Column <> c) Then Return False
            Return s.Cells(r, c).TabStop AndAlso Not s.Cells(r, c).Locked
        End Function

#End Region

#Region "クリップボード"

        ''' <summary>
        ''' クリップボードの文字を、アクティブセルから行（改行）・列（タブ）ごとに貼り付ける。
        ''' 編集中に1つの値だけを貼るときは、編集中のテキストに貼る（キー操作ならテキストボックスに任せる）。
        ''' </summary>
        Private Function PasteClipboard(ByVal fromKey As Boolean) As Boolean
            If Not ClipboardPasteFlg OrElse ActiveSheet Is Nothing Then Return False
            Dim text As String = Clipboard.GetText()
            If String.IsNullOrEmpty(text) Then Return False
            ' CRLF becomes LF and trailing LFs are cut, so a final line break does not paste an
            ' empty row: the text a, tab, b, CRLF, c, CRLF gives two lines, a-tab-b and c.
            text = text.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10))
            Dim ed = TryCast(EditingControl, TextBoxBase)
            If ed IsNot Nothing AndAlso text.IndexOfAny({ChrW(9), ChrW(10)}) < 0 Then
                ' A single value while editing goes into the editor: from a key, the base's own
                ' paste is used; from the menu, ed.Paste is called.
                If fromKey Then Return False
                ed.Paste()
                Return True
            End If
            ' If ending the edit fails, True is returned, so neither a paste nor the base key
            ' handling follows.
            If Not EndEdit(True) Then Return True
            PasteLines(text.Split(ChrW(10)), ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
            Return True
        End Function

        ''' <summary>
        ''' 指定セルから右下へ貼り付ける。ロックされたセルと数値の範囲外は飛ばし、貼ったセルごとに PasteItemExec。
        ''' 行があふれたら、残りを PasteNextSpread の先頭行から貼る。
        ''' </summary>
        Private Sub PasteLines(ByVal lines As String(), ByVal intRow As Integer, ByVal intCol As Integer)
            Dim s = ActiveSheet
            Dim undo As New List(Of Object())
            For i As Integer = 0 To lines.Length - 1
                Dim r As Integer = intRow + i
                If r >= s.RowCount Then
                    ' Overflowing lines go to PasteNextSpread starting at its row 0 in the same
                    ' column, and that control records its own undo group. Without one, they are
                    ' dropped.
                    If PasteNextSpread IsNot Nothing Then PasteNextSpread.PasteLines(lines.Skip(i).ToArray(), 0, intCol)
                    Exit For
                End If
                Dim values As String() = lines(i).Split(ChrW(9))
                ' Values past the last column are dropped: starting at column 3 of 5 columns, four
                ' values paste only two.
                For j As Integer = 0 To Math.Min(values.Length, s.ColumnCount - intCol) - 1
                    Dim cell = s.Cells(r, intCol + j)
                    ' A locked cell is skipped but still uses up its value, so later values stay
                    ' in their columns.
                    If cell.Locked Then Continue For
                    Dim old As Object = cell.Value
                    ' Text goes through the cell type's parsing; a numeric Value outside
                    ' MinimumValue to MaximumValue is put back and not recorded. Hidden and
                    ' non-TabStop cells are not skipped.
                    cell.Text = values(j)
                    Dim number = TryCast(cell.CellType, NumberCellType)
                    If number IsNot Nothing AndAlso cell.Value IsNot Nothing AndAlso
                       (CDbl(cell.Value) < number.MinimumValue OrElse CDbl(cell.Value) > number.MaximumValue) Then
                        cell.Value = old
                        Continue For
                    End If
                    ' All cells of this call form one undo group, which one CustomUndo takes back.
                    undo.Add(New Object() {r, intCol + j, old})
                    CellModified = True
                    RaiseEvent PasteItemExec(Me, New PasteItemExecEventArgs(r, intCol + j))
                Next
            Next
            ' A paste that changed nothing pushes no group.
            If undo.Count > 0 Then _Undo.Push(undo)
        End Sub

        ''' <summary>コピー・切り取り。編集中はテキストの選択部分、そうでなければアクティブセルの値。</summary>
        Private Sub CopyCell(ByVal blnCut As Boolean)
            Dim ed = TryCast(EditingControl, TextBoxBase)
            If ed IsNot Nothing Then
                If blnCut Then ed.Cut() Else ed.Copy()
                Return
            End If
            Dim cell = ActiveSheet.ActiveCell
            If cell Is Nothing Then Return
            ' Clipboard.SetText rejects an empty string, so an empty cell clears the clipboard
            ' instead.
            If cell.Text = "" Then Clipboard.Clear() Else Clipboard.SetText(cell.Text)
            ' Cut clears only an unlocked, non-empty cell; OnChange records _EnterValue as the
            ' value to restore and sets CellModified.
            If blnCut AndAlso Not cell.Locked AndAlso cell.Value IsNot Nothing Then
                cell.Value = Nothing
                OnChange(New ChangeEventArgs(cell.Row, cell.Column))
            End If
        End Sub

#End Region

    End Class

End Namespace
