' Sets up the formatting and contents of the weekly plan spread grid. SetCellType branches on an
' Enumセルタイプ value and reworks the CustomTextCellType already held by the target cell. It also sets
' font, spans, alignment, locking and colour, then hands the same cell to SetCellTypeEx.
' PaintTangenName and PaintCategoryOrDotoku build cell text by looking up each JD_MODULE entry in
' the teacher data held in P_TCN. SearchKomaRow and GetKomaInfo rely on every data row carrying a
' RowInfo tag and on row 0 holding the week ID. PasteTangenMeate writes the grid back to P_CL,
' lets TangenMeateWeek paste units, and then redraws data and background colours in a fixed order.
Option Explicit On


Imports PRJ_Syuuan.SyuuanCommonCls
Imports ComClass
Imports System.Collections.Generic
Imports ComSpread
Imports ComShare
Imports ComDB
Imports ComTeacher
Imports ComSys
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class SyuuanMainSpread
    Inherits PRJ_Syuuan.SyuuanSpread


#Region "メンバー変数"



#End Region

#Region "初期化"
#End Region

#Region "セルタイプの設定"


    ''' <summary>
    ''' セルタイプの設定
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="intCol">列</param>
    ''' <param name="prmType">セルタイプ</param>
    ''' <param name="intRowSpan"></param>
    ''' <remarks></remarks>
    Private Sub SetCellType(ByVal intRow As Integer, ByVal intCol As Integer, ByVal prmType As SyuuanMainSpread.Enumセルタイプ, Optional ByVal intRowSpan As Integer = 2)

        ' Read once before the Select. Only the 単元１, 単元２, 単元３, めあて and 専科めあて branches use it, to
        ' paint period 7 red when G_ColorSeventhPeriod is on.
        Dim objSYUUAN As JD_SYUUAN = Me.GetSyuuanInfo(intRow, intCol)

        Select Case prmType
            ' 科目 and 専科 share one branch and differ only in column span. The branch also touches
            ' intCol+1, intCol+2 and intCol+3, so the caller must pass a column with at least
            ' three columns to its right.
            Case SyuuanMainSpread.Enumセルタイプ.科目, SyuuanMainSpread.Enumセルタイプ.専科

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)

                'マージ,ここでマージを行うと、列分にマージされる。
                If prmType = SyuuanMainSpread.Enumセルタイプ.科目 Then
                    ' With a span of 2, 科目 text covers intCol and intCol+1. 専科 keeps a span of 1,
                    ' so intCol+1 stays a separate cell.
                    Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = 2
                    Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = 1
                    Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1
                End If


                '文字列エリア　セルタイプ　テキスト
                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                ' The DirectCast above throws InvalidCastException unless the cell already holds a
                ' ComSpread.CustomTextCellType, so cells must be given that type before this
                ' method runs.
                cell.WordWrap = False
                cell.Multiline = False
                cell.PaintFrame = False
                cell.FrameWidth = 2
                cell.FrameRadius = 3
                ' The changed cell type object is assigned back to the cell so the spread applies
                ' the new settings.
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                '中央ぞろえ
                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Center
                ' Locked only blocks editing while the sheet is protected, and TabStop True keeps
                ' the cell reachable with the Tab key.
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = True
                Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                ' The two neighbouring columns are centred as well, so they match the main cell
                ' whether or not the span covers them.
                Me.ActiveSheet.Cells(intRow, intCol + 1).HorizontalAlignment = CellHorizontalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol + 1).VerticalAlignment = CellVerticalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol + 2).HorizontalAlignment = CellHorizontalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol + 2).VerticalAlignment = CellVerticalAlignment.Center

                'ボタンセルタイプ
                Dim cellButton As New FarPoint.Win.Spread.CellType.ButtonCellType
                cellButton.Picture = My.Resources.週案詳細設定
                ' The button always sits three columns to the right of intCol, whatever span the
                ' text cell received above.
                Me.ActiveSheet.Cells(intRow, intCol + 3).CellType = cellButton
                Me.ActiveSheet.Cells(intRow, intCol + 3).HorizontalAlignment = CellHorizontalAlignment.Center

                ' Both 科目 and 専科 pass 科目 here, so SetCellTypeEx gets the same role for both.
                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.科目)

            ' 専科2 keeps intCol and intCol+1 as two separate one-column text cells and puts the
            ' button at intCol+3. Font is set only on intCol, and this branch sets no ForeColor.
            Case SyuuanMainSpread.Enumセルタイプ.専科2

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)

                'マージ,ここでマージを行うと、列分にマージされる。
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = 1
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1

                ' index 0 is intCol and index 1 is intCol+1, so both cells must already be
                ' CustomTextCellType. Only the first cell gets the frame width and radius values.
                For index = 0 To 1
                    '文字列エリア　セルタイプ　テキスト
                    Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol + index).CellType, ComSpread.CustomTextCellType)
                    cell.WordWrap = False
                    cell.Multiline = False
                    If index = 0 Then
                        cell.PaintFrame = False
                        cell.FrameWidth = 2
                        cell.FrameRadius = 3
                    End If
                    Me.ActiveSheet.Cells(intRow, intCol + index).CellType = cell

                    '中央ぞろえ
                    Me.ActiveSheet.Cells(intRow, intCol + index).HorizontalAlignment = CellHorizontalAlignment.Center
                    Me.ActiveSheet.Cells(intRow, intCol + index).VerticalAlignment = CellVerticalAlignment.Center
                    Me.ActiveSheet.Cells(intRow, intCol + index).Locked = True
                    Me.ActiveSheet.Cells(intRow, intCol + index).TabStop = True
                Next

                'ボタンセルタイプ
                Dim cellButton As New FarPoint.Win.Spread.CellType.ButtonCellType
                cellButton.Picture = My.Resources.週案詳細設定
                Me.ActiveSheet.Cells(intRow, intCol + 3).CellType = cellButton

                ' 専科2 also passes 科目, so SetCellTypeEx treats it like the other two subject cell
                ' kinds.
                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.科目)

            ' 単元１ is a single-line, one-row cell spanning Me.ColSpan columns. Its text is left
            ' aligned and vertically centred, and the IME starts in Hiragana.
            Case SyuuanMainSpread.Enumセルタイプ.単元１

                '文字列エリア　セルタイプ　テキスト
                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                cell.WordWrap = False
                cell.Multiline = False
                cell.PaintFrame = False
                cell.AutoFontSize = False
                ' ReadOnly is False on the cell type, but the cell is still Locked below.
                cell.ReadOnly = False
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ImeMode = Windows.Forms.ImeMode.Hiragana
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = True
                '2012/11/02 Mod Start
                If GL.clsGlobal.G_ColorSeventhPeriod = True AndAlso objSYUUAN.intTime = 7 Then
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Red
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                End If
                '2012/11/02 Mod End

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.単元１)

            ' 単元２ differs from 単元１ in spanning intRowSpan rows (2 by default), aligning to the top
            ' and not setting the IME mode. With the default, row intRow+1 is covered by this
            ' cell.
            Case SyuuanMainSpread.Enumセルタイプ.単元２

                '文字列エリア　セルタイプ　テキスト
                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                cell.WordWrap = False
                cell.Multiline = False
                cell.PaintFrame = False
                cell.AutoFontSize = False
                cell.ReadOnly = False
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = intRowSpan

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Top
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = True
                '2012/11/02 Mod Start
                If GL.clsGlobal.G_ColorSeventhPeriod = True AndAlso objSYUUAN.intTime = 7 Then
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Red
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                End If
                '2012/11/02 Mod End

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.単元２)

            ' 単元３ spans one row like 単元１ but aligns to the top and does not set the IME mode.
            Case SyuuanMainSpread.Enumセルタイプ.単元３

                '文字列エリア　セルタイプ　テキスト
                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                cell.WordWrap = False
                cell.Multiline = False
                cell.PaintFrame = False
                cell.AutoFontSize = False
                cell.ReadOnly = False
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Top
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = True
                '2012/11/02 Mod Start
                If GL.clsGlobal.G_ColorSeventhPeriod = True AndAlso objSYUUAN.intTime = 7 Then
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Red
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                End If
                '2012/11/02 Mod End

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.単元３)

            ' めあて is the only branch that sets Locked to False, so it is the cell the user can
            ' type into. It wraps across lines and spans intRowSpan rows.
            Case SyuuanMainSpread.Enumセルタイプ.めあて

                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                cell.WordWrap = True
                cell.Multiline = True
                cell.PaintFrame = False
                cell.AutoFontSize = False
                ' Any of three conditions makes it read-only: row 0 of this column is true, the
                ' column's date lies outside the period, or P_READONLY is set. Or evaluates all
                ' three, so GetDateEx and Is期間外 always run. Example: False, inside the period and
                ' P_READONLY False give an editable cell.
                cell.ReadOnly = CBool(Me.ActiveSheet.Cells(0, intCol).Value Or _
                                  P_TCN.L_TC_PERIOD_WEEK.Is期間外(Me.GetDateEx(intCol)) Or P_READONLY)
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ImeMode = Windows.Forms.ImeMode.Hiragana
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = intRowSpan

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Top
                Me.ActiveSheet.Cells(intRow, intCol).Locked = False
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = True
                '2012/11/02 Mod Start
                If GL.clsGlobal.G_ColorSeventhPeriod = True AndAlso objSYUUAN.intTime = 7 Then
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Red
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                End If
                '2012/11/02 Mod End

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.めあて)

            ' 評価 is always read-only, locked, skipped by Tab and black, even for period 7. It
            ' passes 編集なし to SetCellTypeEx instead of its own type.
            Case SyuuanMainSpread.Enumセルタイプ.評価

                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                '文字列エリア　セルタイプ　テキスト
                cell.WordWrap = True
                cell.Multiline = True
                cell.PaintFrame = False
                cell.AutoFontSize = False
                cell.ReadOnly = True
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ImeMode = Windows.Forms.ImeMode.Hiragana
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = intRowSpan

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Top
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = False
                Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.編集なし)

            ' 専科めあて does not assign ReadOnly, so the existing cell type keeps its current value.
            ' The cell is locked and skipped by Tab.
            Case SyuuanMainSpread.Enumセルタイプ.専科めあて

                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                '文字列エリア　セルタイプ　テキスト
                cell.WordWrap = True
                cell.Multiline = True
                cell.PaintFrame = False
                cell.AutoFontSize = False
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ImeMode = Windows.Forms.ImeMode.Hiragana
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = intRowSpan

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Top
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = False
                '2012/11/02 Mod Start
                If GL.clsGlobal.G_ColorSeventhPeriod = True AndAlso objSYUUAN.intTime = 7 Then
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Red
                Else
                    Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black
                End If
                '2012/11/02 Mod End

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.専科めあて)

            ' 道徳など is a one-row, single-line cell that is locked and skipped by Tab. After
            ' formatting, the branch also decides whether the whole row is visible.
            Case SyuuanMainSpread.Enumセルタイプ.道徳など

                Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)
                '文字列エリア　セルタイプ　テキスト
                cell.WordWrap = False
                cell.Multiline = False
                cell.PaintFrame = False
                cell.AutoFontSize = False
                Me.ActiveSheet.Cells(intRow, intCol).CellType = cell

                Me.ActiveSheet.Cells(intRow, intCol).Font = New Font(C_FONTNAME, C_FONTSIZE)
                Me.ActiveSheet.Cells(intRow, intCol).ImeMode = Windows.Forms.ImeMode.Hiragana
                Me.ActiveSheet.Cells(intRow, intCol).ColumnSpan = Me.ColSpan
                Me.ActiveSheet.Cells(intRow, intCol).RowSpan = 1

                Me.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Left
                Me.ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Center
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
                Me.ActiveSheet.Cells(intRow, intCol).TabStop = False
                Me.ActiveSheet.Cells(intRow, intCol).ForeColor = Color.Black

                SetCellTypeEx(intRow, intCol, SyuuanMainSpread.Enumセルタイプ.道徳など)

                ' When chkOption exists, its Checked state alone decides visibility. Otherwise the
                ' first plan's AsaKatudouFlg decides, which requires P_TCN.L_TC_PLANS to hold at
                ' least one entry.
                If Not chkOption Is Nothing Then
                    If chkOption.Checked = True Then
                        '有効の場合は行を表示
                        Me.ActiveSheet.Rows(intRow).Visible = True
                    Else
                        '無効の場合は行を非表示
                        Me.ActiveSheet.Rows(intRow).Visible = False
                    End If

                Else

                    ' Example: a flag of 9 hides the row, while 10 or 11 shows it.
                    If P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg < 10 Then
                        '無効の場合は行を非表示
                        Me.ActiveSheet.Rows(intRow).Visible = False
                    Else
                        '有効の場合は行を表示
                        Me.ActiveSheet.Rows(intRow).Visible = True
                    End If

                End If

        End Select

    End Sub

    ''' <summary>
    ''' 単元名を設定する
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="intCol">列</param>
    ''' <param name="LST"></param>
    ''' <remarks></remarks>
    Private Sub PaintTangenName(ByVal intRow As Integer, ByVal intCol As Integer, ByVal LST As LIST_JD_MODULE)

        ' strValue collects names joined with ", ". blnTAN records whether any entry had the code
        ' "MI", and the cell is locked as soon as any entry has a non-empty unit code.
        Dim strValue As String = String.Empty
        Dim _Tang As TC_KYOUKASHO_TANGEN
        Dim intSubjectSeqNo As Integer
        Dim blnTAN As Boolean = False

        For Each ENT As JD_MODULE In LST
            intSubjectSeqNo = ENT.SubjectSeqNo
            ' For a teacher whose kind equals 担任, the subject sequence number is converted with
            ' clsUtil.科目連番変換 before the lookup. Other teachers use the stored number as is.
            If DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任) Then
                intSubjectSeqNo = clsUtil.科目連番変換(ENT.SubjectCd, ENT.SubjectSeqNo, 1)
            End If
            _Tang = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(ENT.TangenCd, ENT.BunkatuNo, intSubjectSeqNo)
            ' "MI" entries are appended whether or not FindData returned a unit, so GetTangenName
            ' may receive Nothing for _Tang here.
            If ENT.TangenCd = "MI" Then
                If Not String.IsNullOrEmpty(strValue) Then
                    strValue &= ", "
                End If
                strValue &= GetTangenName(_Tang, ENT)
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True

                blnTAN = True
            ElseIf Not String.IsNullOrEmpty(ENT.TangenCd) Then
                If Not _Tang Is Nothing Then
                    If Not String.IsNullOrEmpty(strValue) Then
                        strValue &= ", "
                    End If
                    strValue &= GetTangenName(_Tang, ENT)
                Else
                    ' An unmatched code is cleared on the entry itself, which changes the
                    ' JD_MODULE held in the caller's list. Entries with an empty code add no text
                    ' and do not lock the cell.
                    ENT.TangenCd = String.Empty
                End If
                Me.ActiveSheet.Cells(intRow, intCol).Locked = True
            End If


        Next

        ' Example: two matched entries named A and B give "A, B". A list with no matched entries
        ' gives an empty string.
        Me.ActiveSheet.Cells(intRow, intCol).Text = strValue
        Dim cell As ComSpread.CustomTextCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType)

        ' 単元１ cells stay on one line, and every other cell type wraps.
        If Me.GetCellType(intRow, intCol) = Enumセルタイプ.単元１ Then
            cell.WordWrap = False
        Else
            cell.WordWrap = True
        End If
        ' UserData is 1 when at least one "MI" entry was seen and 0 otherwise.
        If blnTAN = True Then
            'CELLのユーザーデータにフラグを追加
            cell.UserData = 1
        Else
            cell.UserData = 0
        End If

    End Sub

    ''' <summary>
    ''' 分類か独自を設定
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="intCol">列</param>
    ''' <param name="LST"></param>
    ''' <remarks></remarks>
    Private Sub PaintCategoryOrDotoku(ByVal intRow As Integer, ByVal intCol As Integer, ByVal LST As LIST_JD_MODULE)

        ' A List is used so that each name appears once, in first-seen order, across all modules.
        Dim strValue As New List(Of String)
        For Each ENT As JD_MODULE In LST
            Dim intSubjectSeqNo As Integer = ENT.SubjectSeqNo
            If DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任) Then
                intSubjectSeqNo = clsUtil.科目連番変換(ENT.SubjectCd, ENT.SubjectSeqNo, 1)
            End If
            Dim _Tang As TC_KYOUKASHO_TANGEN = Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(ENT.TangenCd, ENT.BunkatuNo, intSubjectSeqNo)
            ' When cmbOption exists, index 0 selects names from L_TC_BUNRUI_KOMOKU and any other
            ' index selects short names from the global L_SY_DOTOKU_NAIYO_KOMOKU.
            If Not cmbOption Is Nothing Then
                If cmbOption.SelectedIndex = 0 Then
                    For Each intId As Integer In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(ENT.TangenCd, ENT.BunkatuNo)
                        ' The year used for the lookup comes from _Tang.Nen, and the ids come from
                        ' TangenCd and BunkatuNo.
                        Dim BUN As TC_BUNRUI_KOMOKU = Me.P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(_Tang.Nen, intId)
                        If Not BUN Is Nothing Then
                            ' Names already present are skipped, so a name shared by several ids
                            ' or modules is listed once.
                            If strValue.Contains(BUN.NAME) = False Then
                                strValue.Add(BUN.NAME)
                            End If
                        End If
                    Next
                Else
                    For Each intId As Integer In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(ENT.TangenCd, ENT.BunkatuNo)
                        Dim DOT As SY_DOTOKU_NAIYO_KOMOKU = DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(_Tang.Nen, intId)
                        If Not DOT Is Nothing Then
                            If strValue.Contains(DOT.NAME_SHORT) = False Then
                                strValue.Add(DOT.NAME_SHORT)
                            End If
                        End If
                    Next
                End If
            Else
                ' Without cmbOption, AsaKatudouFlg chooses the source. Exactly 10 uses the 分類
                ' names, above 10 uses the 道徳 short names, and below 10 adds nothing. Example: a
                ' flag of 12 lists NAME_SHORT values.
                If Me.P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg >= 10 Then
                    If Me.P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg = 10 Then

                        For Each intId As Integer In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(ENT.TangenCd, ENT.BunkatuNo)
                            Dim BUN As TC_BUNRUI_KOMOKU = Me.P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(_Tang.Nen, intId)
                            If Not BUN Is Nothing Then
                                If strValue.Contains(BUN.NAME) = False Then
                                    strValue.Add(BUN.NAME)
                                End If
                            End If
                        Next

                    Else

                        For Each intId As Integer In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(ENT.TangenCd, ENT.BunkatuNo)
                            Dim DOT As SY_DOTOKU_NAIYO_KOMOKU = DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(_Tang.Nen, intId)
                            If Not DOT Is Nothing Then
                                If strValue.Contains(DOT.NAME_SHORT) = False Then
                                    strValue.Add(DOT.NAME_SHORT)
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        Next
        ' Names are joined with "," and no space, unlike the ", " used by PaintTangenName.
        ' Example: X, Y, X gives "X,Y", and no names gives an empty string.
        Me.ActiveSheet.Cells(intRow, intCol).Text = String.Join(",", strValue.ToArray)

    End Sub

    ''' <summary>
    ''' 指定された時限の行を検索
    ''' </summary>
    ''' <param name="intTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SearchKomaRow(ByVal intTime As Integer) As Integer

        ' Row 0 is skipped because it holds the header values read elsewhere. Every later row must
        ' carry a RowInfo Tag, or the cast and inf.Time fail.
        Dim inf As RowInfo
        For intRow As Integer = 1 To Me.ActiveSheet.RowCount - 1
            inf = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
            If inf.Time = intTime Then
                ' Returns the row number stored in RowInfo rather than the loop index. The first
                ' match wins, and -1 means no row has that period.
                Return inf.Row
            End If
        Next
        Return -1

    End Function

    ''' <summary>
    ''' 行情報をクラスとして取得
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKomaInfo(ByVal intRow As Integer) As JD_SYUUAN_KOMA

        ' The week ID is the Tag of row 0 at the week's left column. Together with _YJ and the
        ' row's period, it keys the lookup in P_CL.L_JD_SYUUAN_KOMA.
        Dim strWeekID As String = CStr(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag)
        Dim inf As RowInfo = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
        Dim _KOMA As JD_SYUUAN_KOMA = Me.P_CL.L_JD_SYUUAN_KOMA.FindData(strWeekID, Me._YJ, inf.Time)
        Return _KOMA

    End Function

    ''' <summary>
    ''' 単元名のコンテキストメニュー作成
    ''' </summary>
    ''' <param name="prmNen"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateTangeMeateMenu(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As ContextMenuStrip
        ' Builds one top-level item per unit returned for the year, G_Gaki and subject. Each item
        ' gets a child item for choosing the material name alone.
        Dim cn As New ContextMenuStrip()
        For Each _Tang As TC_KYOUKASHO_TANGEN In Me.P_TCN.L_TC_KYOUKASHO_TANGEN.FindList(prmNen, GL.clsGlobal.G_Gaki, prmSubjectCd)
            Dim ent As ToolStripMenuItem
            ' Items.Add with text creates the menu item and puts it in the strip. Assigning the
            ' returned ToolStripItem to a ToolStripMenuItem relies on an implicit narrowing
            ' conversion.
            ent = cn.Items.Add(_Tang.TangenNm)
            ent.Tag = New TangenMeate(_Tang, Nothing)
            cn.Items.Add(ent)
            '単元名のみを選択した時の処理
            Dim noselect As New ToolStripMenuItem()
            noselect.Text = "「---教材名のみ---」"
            ' The child carries the same unit in its TangenMeate tag as its parent, with Nothing
            ' as the second argument, so the unit can be read from either item.
            noselect.Tag = New TangenMeate(_Tang, Nothing)
            ent.DropDownItems.Add(noselect)
        Next
        Return cn
    End Function

    ''' <summary>
    ''' 教材をはり付ける
    ''' </summary>
    ''' <param name="prmCondition"></param>
    ''' <param name="blnMeate"></param>
    ''' <remarks></remarks>
    Public Sub PasteTangenMeate(ByVal prmCondition As TangenMeateCondition, ByVal blnMeate As Boolean)

        ' The grid is saved into the class data before pasting, so the paste step starts from the
        ' current screen contents.
        Me.SaveToClass(Nothing) '※2012/11/01 4行目の計画数を無理やりセットしてるUSEが消えたため
        Dim TMC As New TangenMeateWeek
        ' The date of the first day column and the blnMeate flag are passed straight to
        ' TangenMeateWeek, which updates P_TCN and P_CL for this week.
        TMC.SyuukeiAndPasteTangen(Me.P_TCN, Me.P_CL, _YJ, blnMeate, GetDate(1), prmCondition)
        Me.CustomResetBackColor()   'ここで戻さないと設定色と合わない場合がある
        ' SetSyuuanData redraws the grid from the updated class data. Colours are then recorded by
        ' CustomSaveBackColorAll and applied by SetBackColor, which depends on the reset above
        ' running first.
        Me.SetSyuuanData()
        Me.CustomSaveBackColorAll()
        Me.SetBackColor()

    End Sub

#End Region

End Class
