' Runs the monthly lesson-hours screen with two 40-row sheets. sprJisuList holds per-term hours in
' columns 2–4 and a locked red column 5. sprMonthJisuList holds twelve months in columns 2–13, a
' locked copy of that column-5 value in 14, and the month sum minus it in 15. Row i of both sheets
' is the same subject, whose JD_MSUBJECT sits in the Tag of column 0. Edits and pastes are
' normalised and recalculated; SaveToClass copies the grids into the JD_JISUU list and SaveJisuu
' writes that list in one transaction. A year change stores the grid under the old year before
' rebuilding it for the new one.
Imports ComClass
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComDB
Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComSpread

Partial Public Class F_TukiJisu
    Inherits PRJ_Syuuan.F_SyuuanMain

#Region "メンバー"

#End Region

#Region "金額を計算 月計小計を求める"
    ''' <summary>
    ''' Walks the month sheet subject by subject and fills each subtotal row (KeiHyojiFlg = 1) with
    ''' the sum of the rows above it.
    ''' </summary>
    Private Sub SetTukiSyuukei()

        Dim Row As Integer
        ' 科目毎に処理する
        Row = 0
        While Row < sprMonthJisuList_Sheet1.RowCount

            ' 計の場合は集計しない
            If CType(sprMonthJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT) IsNot Nothing AndAlso CType(sprMonthJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT).KeiHyojiFlg = 1 Then
                SetTukiSyuukei(Row)
            End If

            ' Advancing by the RowSpan of column 0 visits a merged subject once; an unmerged cell
            ' has RowSpan 1, so a subject spanning rows 3–5 moves Row from 3 to 6.
            Row += sprMonthJisuList_Sheet1.Cells(Row, 0).RowSpan

        End While

    End Sub
    ' 計の時は学年の集計はしない
    Private Sub SetTukiSyuukei(ByVal intRow As Integer)

        ' For each month column 2–13, sums upward from the row above intRow until the previous
        ' subtotal row or row 0, so each subtotal covers only its own block; e.g. a subtotal at
        ' row 6 after one at row 2 adds rows 5, 4 and 3.
        Dim Col As Integer
        Dim Total As Decimal

        Col = 2
        Do While Col <= 13
            Total = 0

            For i As Integer = intRow - 1 To 0 Step -1
                If CType(sprMonthJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT) IsNot Nothing AndAlso CType(sprMonthJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT).KeiHyojiFlg = 1 Then
                    Exit For
                End If

                ' Rows carrying a Tag in column 1 are left out of the subtotal, as they are in
                ' SetTukiAllTotal.
                If sprMonthJisuList_Sheet1.Cells(i, 1).Tag IsNot Nothing Then
                    Continue For
                End If

                ' Empty or blank cells count as zero; other values are added through late-bound
                ' conversion to Decimal.
                If sprMonthJisuList_Sheet1.Cells(i, Col).Value IsNot Nothing AndAlso String.IsNullOrEmpty(sprMonthJisuList_Sheet1.Cells(i, Col).Value.ToString) = False Then
                    Total += sprMonthJisuList_Sheet1.Cells(i, Col).Value
                End If
            Next

            ' The subtotal cell is overwritten in every month column, with 0 when the block holds
            ' nothing.
            sprMonthJisuList_Sheet1.Cells(intRow, Col).Value = Total
            Col += 1

        Loop

    End Sub
#End Region

#Region "金額を計算 年間小計を求める"
    ''' <summary>
    ''' Fills the annual columns 14 and 15 for every row; rows without a subject tag only get column
    ''' 14 blanked.
    ''' </summary>
    Private Sub SetTukiNenkan()

        Dim Row As Integer
        ' 科目毎に処理する
        Row = 0
        While Row < sprMonthJisuList_Sheet1.RowCount

            If CType(sprMonthJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT) Is Nothing Then
                sprMonthJisuList_Sheet1.Cells(Row, 14).Text = String.Empty
                Row += 1
            Else
                SetTukiNenkan(Row)
                Row += 1
            End If

        End While

    End Sub

    ''' <summary>
    ''' Adds the twelve month cells of one row, puts the sprJisuList column 5 value of the same row
    ''' index into column 14 and the month sum minus that value into 15; e.g. months totalling 35
    ''' against 40 give -5, which is why column 15 allows negatives.
    ''' </summary>
    Private Sub SetTukiNenkan(ByVal intRow As Integer)

        Dim Total As Decimal
        Total = 0
        Dim Col As Integer = 2
        Do While Col <= 13

            If sprMonthJisuList_Sheet1.Cells(intRow, Col).Value IsNot Nothing AndAlso String.IsNullOrEmpty(sprMonthJisuList_Sheet1.Cells(intRow, Col).Value.ToString) = False Then
                Total += sprMonthJisuList_Sheet1.Cells(intRow, Col).Value
            End If
            Col += 1

        Loop
        sprMonthJisuList_Sheet1.Cells(intRow, 14).Value = sprJisuList_Sheet1.Cells(intRow, 5).Value
        sprMonthJisuList_Sheet1.Cells(intRow, 15).Value = Total - sprJisuList_Sheet1.Cells(intRow, 5).Value   '2010/03/09 追加

    End Sub

#End Region

#Region "金額を計算 月単位での総合計を求める"
    ''' <summary>
    ''' Totals each month-sheet column 2–15 over ordinary subject rows only (tagged, KeiHyojiFlg not
    ''' 1, no Tag in column 1), so subtotal rows are not counted twice.
    ''' </summary>
    Private Sub SetTukiAllTotal()
        Dim Total As Decimal
        Dim sb As Label

        Dim Col As Integer = 2
        Do While Col <= 15
            ' Column Col maps to label lblMTotal(Col-1), i.e. lblMTotal1 to lblMTotal14; each of
            ' these labels must exist or Find(...)(0) throws.
            sb = CType(Me.Controls.Find("lblMTotal" & (Col - 1).ToString, True)(0), Label)
            Total = 0

            For i As Integer = 0 To sprMonthJisuList_Sheet1.RowCount - 1

                If CType(sprMonthJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT) IsNot Nothing AndAlso CType(sprMonthJisuList_Sheet1.Cells(i, 0).Tag, JD_MSUBJECT).KeiHyojiFlg <> 1 Then

                    If sprMonthJisuList_Sheet1.Cells(i, 1).Tag IsNot Nothing Then
                        Continue For
                    End If

                    If sprMonthJisuList_Sheet1.Cells(i, Col).Value IsNot Nothing AndAlso String.IsNullOrEmpty(sprMonthJisuList_Sheet1.Cells(i, Col).Value.ToString) = False Then
                        Total += sprMonthJisuList_Sheet1.Cells(i, Col).Value
                    End If
                End If

            Next

            ' "0.#" shows at most one decimal: 12.5 stays 12.5 and 12 shows as 12.
            sb.Text = Total.ToString("0.#")
            Col += 1

        Loop

    End Sub
#End Region

#Region "画面のデータをクラスに退避"
    ''' <summary>
    ''' Copies both sheets into the JD_JISUU list for the current _JisuuNen; it reads the same row
    ''' index from sprJisuList and sprMonthJisuList, so the two sheets must keep identical row
    ''' layouts.
    ''' </summary>
    Private Sub SaveToClass()

        Dim bas As JD_MSUBJECT
        Dim Com As JD_MSUBJECT
        Dim Cls As JD_JISUU
        Dim Range As FarPoint.Win.Spread.Model.CellRange
        Dim SeqNo As Integer


        ' Spreadに書込む
        Dim Row As Integer = 0
        Do
            bas = CType(Me.sprJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT)
            ' 終了
            If bas Is Nothing Then
                ' The first row without a subject tag ends the scan, so tagged rows after a gap
                ' are not saved.
                Exit Do
            End If

            ' 表示対象外
            If bas.KeiHyojiFlg = 1 Then
                ' Subtotal rows are computed on screen and never stored.
                GoTo Continue_For
            End If

            Com = CType(Me.sprJisuList_Sheet1.Cells(Row, 1).Tag, JD_MSUBJECT)

            ' コメントがないときは共通科目からコメントをもってくる
            If Com Is Nothing Then

                Range = Me.sprJisuList_Sheet1.GetSpanCell(Row, 0)

                ' With no column-1 subject, a row inside a merged column-0 cell whose span starts
                ' on an earlier row belongs to the subject saved from that first row, so it is
                ' skipped.
                If Range IsNot Nothing AndAlso Range.Row <> Row Then
                    GoTo Continue_For
                End If
            End If

            ' The record is found by the converted sequence number of the column-1 subject when
            ' present, otherwise of the column-0 subject.
            If Com Is Nothing Then
                SeqNo = clsUtil.科目連番変換(bas.SubjectCd, bas.SubjectSeqNo, bas.BaseFlg)
                Cls = C_CL.L_JD_JISUU.FindData(_JisuuNen, SeqNo)
                Cls.SubjectSeqNo = SeqNo
            Else
                SeqNo = clsUtil.科目連番変換(Com.SubjectCd, Com.SubjectSeqNo, Com.BaseFlg)
                Cls = C_CL.L_JD_JISUU.FindData(_JisuuNen, SeqNo)
                Cls.SubjectSeqNo = SeqNo
            End If

            ' 全校行事の場合は年度を設定する
            If _全校管理 Then
                Cls.Nen = _JisuuNen

            End If

            Cls.Default1 = CDec(Me.sprJisuList_Sheet1.Cells(Row, 2).Value)
            Cls.Default2 = CDec(Me.sprJisuList_Sheet1.Cells(Row, 3).Value)

            ' The third term column is only read when _GakiSei is 0, matching btnClear_Click,
            ' which only clears column 4 in that case.
            If _GakiSei = 0 Then
                Cls.Default3 = CDec(Me.sprJisuList_Sheet1.Cells(Row, 4).Value)
            End If

            ' CDec turns an empty cell (Nothing) into 0, so unset months are stored as 0.
            Cls.Tuki1 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 2).Value)
            Cls.Tuki2 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 3).Value)
            Cls.Tuki3 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 4).Value)
            Cls.Tuki4 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 5).Value)
            Cls.Tuki5 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 6).Value)
            Cls.Tuki6 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 7).Value)
            Cls.Tuki7 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 8).Value)
            Cls.Tuki8 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 9).Value)
            Cls.Tuki9 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 10).Value)
            Cls.Tuki10 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 11).Value)
            Cls.Tuki11 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 12).Value)
            Cls.Tuki12 = CDec(Me.sprMonthJisuList_Sheet1.Cells(Row, 13).Value)

            C_CL.L_JD_JISUU.SetData(Cls)


Continue_For:
            ' The condition is checked after the body, so row 0 is always examined; 40 matches the
            ' row count set in InitializeSpread.
            Row += 1
        Loop While Row < 40

    End Sub
#End Region

#Region "時数を保存する"
    ''' <summary>
    ''' Grid values are copied into the list first, outside the transaction; the period flag,
    ''' JD_JISUU save, reloads and term redistribution then share one transaction that is rolled
    ''' back and rethrown on any exception. The result is True whenever the method returns, so
    ''' failure reaches callers only as an exception.
    ''' </summary>
    Private Function SaveJisuu(ByVal blnFinish As Boolean) As Boolean

        Dim prt As TC_PRINT_DEFAULT

        Try

            G_DB.Connect()

            Try
                SaveToClass()

                G_DB.BeginTransaction()

                If _全校管理 Then
                    If blnFinish Then
                        ' Only a whole-school administrator confirming the year marks the first
                        ' period entry completed.
                        Me.C_TCN.L_TC_PERIOD.LIST(0).KanryoFlg = 1
                        Me.C_TCN.L_TC_PERIOD.updateM_PERIOD(Me.C_TCN.L_TC_PERIOD.LIST(0))
                    End If
                End If

                C_CL.L_JD_JISUU.Save()

                ' データを取り直す
                If 起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.全校メニューから Then
                    ' Data is reloaded according to how the screen was started, so the in-memory
                    ' lists reflect what was just written.
                    C_CL.LoadData(G_TeacherId, G_ClassId, clsCst.メニューNO.全校学習活動)
                ElseIf 起動モード = Enum起動モード.年間指導計画から OrElse 起動モード = Enum起動モード.年間指導計画初期設定 Then
                    C_CL.L_JD_JISUU.Reload()

                Else
                    ' 印刷管理情報更新
                    prt = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案時数表
                    ' Other start modes also update the print default for the weekly-plan hours
                    ' table before reloading.
                    prt.updateM_PRINT_DEFAULT(DBGlobal.G_DB)

                    C_CL.LoadData(G_TeacherId, G_ClassId, clsCst.メニューNO.週案時数表)
                End If

                ' 学年確定時、教科書単元の学期振り分けを再度行う
                If blnFinish Then
                    ' 教科書単元の振り分けは学担制の時に実行する
                    If G_TeacherKbn.ToString <> clsCst.先生区分.T_FIV_KBN_全校.ToID Then
                        ' Textbook units are redistributed across terms only on confirmation and
                        ' not for 全校-kind teachers; 学担 teachers reload by their own teacher and
                        ' class ids, other kinds use the whole-school routine and reload under the
                        ' fixed id "ZENKO".
                        If G_TeacherKbn.ToString = clsCst.先生区分.T_FIV_KBN_学担.ToID Then
                            Me.C_TCN.L_TC_KYOUKASHO_TANGEN.学期振り分け学担(Me.C_TCN, Me.C_CL)
                            Me.C_TCN.L_TC_KYOUKASHO_TANGEN.Reload(G_DB, G_TeacherId, G_ClassId)
                        Else
                            Me.C_TCN.L_TC_KYOUKASHO_TANGEN.学期振り分け全校(Me.C_TCN, Me.C_CL)
                            '"ZENKO"で取り直す
                            Me.C_TCN.L_TC_KYOUKASHO_TANGEN.Reload(G_DB, "ZENKO", String.Empty)
                        End If

                    End If
                End If


                G_DB.Commit()

            Catch ex As Exception
                G_DB.RollBack()
                Throw ex
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

        Return True

    End Function
#End Region

#Region "スプレッドの初期化"
    ''' <summary>
    ''' Rebuilds both sheets; setting RowCount to 0 before 40 drops the previous rows, so the sheets
    ''' are laid out afresh on each year change.
    ''' </summary>
    Private Sub InitializeSpread()

        With Me.sprJisuList
            ' 枠線
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            ' 行数列数の設定
            Me.sprJisuList_Sheet1.RowCount = 0
            Me.sprJisuList_Sheet1.RowCount = 40
            Me.sprJisuList_Sheet1.ColumnCount = 6

            Me.sprJisuList_Sheet1.Columns(0).Width = 20
            ' Columns 0 and 1 together span 77 (20 + 57), and the loop below merges column 0
            ' across both.
            Me.sprJisuList_Sheet1.Columns(1).Width = 77 - Me.sprJisuList_Sheet1.Columns(0).Width
            Me.sprJisuList_Sheet1.Columns(2).Width = 43
            Me.sprJisuList_Sheet1.Columns(3).Width = 43
            Me.sprJisuList_Sheet1.Columns(4).Width = 43
            Me.sprJisuList_Sheet1.Columns(5).Width = 43

            .CustomCellSetText(0, 0, 39, 1, _
                                FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                FarPoint.Win.TextOrientation.Auto, _
                                False, False, "ＭＳ ゴシック", 9, FontStyle.Bold, ImeMode.Disable, True, False)

            ' Number cells get range 0–9999 here; the loop below lowers the maximum to 999 for
            ' input columns 2–4.
            .CustomCellSetNumber(0, 2, 39, 5, _
                                FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                                FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                FarPoint.Win.TextOrientation.Auto, _
                                False, 0, 9999, 1, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)

            .CustomCellSetLineOnly(0, 0, 39, 5, Color.Black, 1, True, True, True, True)

            Me.sprJisuList_Sheet1.Cells(0, 0, 39, 1).BackColor = Color.PowderBlue
            Me.sprJisuList_Sheet1.Cells(0, 0, 39, 4).ForeColor = Color.Black

            Me.sprJisuList_Sheet1.Cells(0, 5, 39, 5).ForeColor = Color.Red
            ' Column 5 is locked with TabStop off; the Change, paste and click handlers use
            ' TabStop to tell input cells from computed ones.
            Me.sprJisuList_Sheet1.Cells(0, 5, 39, 5).Locked = True
            Me.sprJisuList_Sheet1.Cells(0, 5, 39, 5).TabStop = False

            For Row As Integer = 0 To sprJisuList_Sheet1.RowCount - 1
                sprJisuList_Sheet1.Cells(Row, 0).ColumnSpan = 2

                For Column As Integer = 2 To 5
                    ' The cast relies on CustomCellSetNumber having given each cell in columns 2–5
                    ' a CustomNumberCellType.
                    Dim cell As CustomNumberCellType = CType(Me.sprJisuList_Sheet1.Cells(Row, Column).CellType, CustomNumberCellType)

                    cell.FixedPoint = False
                    cell.Static = False
                    cell.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.InNoEditMode
                    If Column <> 5 Then
                        cell.MaximumValue = 999
                    End If

                Next
            Next

        End With

        With sprMonthJisuList
            ' 枠線
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            ' 行数列数の設定
            Me.sprMonthJisuList_Sheet1.RowCount = 0
            Me.sprMonthJisuList_Sheet1.RowCount = 40
            Me.sprMonthJisuList_Sheet1.ColumnCount = 16

            Me.sprMonthJisuList_Sheet1.Columns(0).Width = 20
            ' Width is taken from sprJisuList column 0, so the name columns of both sheets line
            ' up.
            Me.sprMonthJisuList_Sheet1.Columns(1).Width = 77 - Me.sprJisuList_Sheet1.Columns(0).Width
            Me.sprMonthJisuList_Sheet1.Columns(2, 13).Width = 34
            Me.sprMonthJisuList_Sheet1.Columns(14, 15).Width = 41

            .CustomCellSetText(0, 0, 39, 1, _
                                FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                FarPoint.Win.TextOrientation.Auto, _
                                False, False, "ＭＳ ゴシック", 9, FontStyle.Bold, ImeMode.Disable, True, False)

            .CustomCellSetNumber(0, 2, 39, 15, _
                                FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                                FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                FarPoint.Win.TextOrientation.Auto, _
                                False, 0, 9999, 1, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)

            .CustomCellSetLineOnly(0, 0, 39, 15, Color.Black, 1, True, True, True, True)


            Me.sprMonthJisuList_Sheet1.Cells(0, 0, 39, 1).BackColor = Color.PowderBlue
            Me.sprMonthJisuList_Sheet1.Cells(0, 0, 39, 15).ForeColor = Color.Black

            Me.sprMonthJisuList_Sheet1.Cells(0, 14, 39, 14).ForeColor = Color.Red
            ' Columns 14 and 15 are locked and skip Tab, so the handlers treat them as computed.
            Me.sprMonthJisuList_Sheet1.Cells(0, 14, 39, 15).Locked = True
            Me.sprMonthJisuList_Sheet1.Cells(0, 14, 39, 15).TabStop = False

            For Row As Integer = 0 To 39

                sprMonthJisuList_Sheet1.Cells(Row, 0).ColumnSpan = 2
                For Column As Integer = 2 To 15

                    Dim cell As CustomNumberCellType = CType(Me.sprMonthJisuList_Sheet1.Cells(Row, Column).CellType, CustomNumberCellType)

                    cell.FixedPoint = False
                    cell.Static = False
                    cell.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.InNoEditMode
                    ' 2010/03/09 変更 追加(月別合計が大きすぎる場合に注意を促す) ----------->>>>
                    If Column < 14 Then
                        cell.MaximumValue = 999
                    Else
                        ' 年間合計
                        If Column = 15 Then
                            ' Column 15 holds the month sum minus the annual figure, so it must
                            ' accept negatives down to -9999.
                            cell.MinimumValue = -9999 '2010/03/09 追加
                        End If
                    End If
                    ' 2010/03/09 変更 <<<<<-----------------------------------------------
                Next
            Next
        End With

    End Sub

#End Region

#Region "初期処理"

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     モジュール初期処理 </summary>
    ''' --------------------------------------------------------------------
    Protected Overrides Sub ModuleInitialize()
        Dim blnRes As Boolean
        Dim bas As JD_BASE = Nothing

        ' When the period enables per-child plans, the combo holds one entry: a placeholder
        ' "クラス全体" with an empty JidoId when G_JidoId is empty, otherwise the child found by
        ' G_JidoId.
        If Me.C_TCN.L_TC_PERIOD.LIST(0).JidoSyuuan = 1 Then

            If String.IsNullOrEmpty(G_JidoId) Then
                bas = New JD_BASE
                bas.JidoId = String.Empty
                bas.Name = "クラス全体"
                Me.cmbJido.Items.Add(bas)
                cmbJido.SelectedItem = bas
            Else
                bas = C_CL.L_JD_BASE.FindData(G_JidoId)

                Me.cmbJido.Items.Add(bas)
                cmbJido.SelectedItem = bas

                ' ボタン表示なし
                btnNenkanSido.Visible = False

            End If
            cmbJido.Visible = True
        Else
            cmbJido.Visible = False
        End If

        ' Every branch here hides btnNenkanSido, so the button is not visible after this method.
        If 起動モード = Enum起動モード.全校 OrElse 起動モード = Enum起動モード.全校メニューから Then
            ' 年度一括反映ボタン表示なし
            btnNenkanSido.Visible = False
        Else
            If G_TC.全校管理アカウント Then

                ' 年度一括反映ボタン表示なし
                btnNenkanSido.Visible = False
            Else

                ' 年度一括反映ボタン表示なし
                btnNenkanSido.Visible = False

            End If
        End If

        ' 全校管理者は全校ボタンを押せない
        If _全校管理 Then
            btnZenko.Visible = False
        Else
            ' btnZenko shows only for 学担 teachers who are not whole-school administrators.
            If G_TeacherKbn.ToString = clsCst.先生区分.T_FIV_KBN_学担.ToID Then
                btnZenko.Visible = True
            Else
                btnZenko.Visible = False
            End If
        End If

        '画面表示中フラグON
        _LoadFlag = True
        ' _LoadFlag stays True during ProcInit so cmbJisuuNen_SelectedIndexChanged ignores the
        ' year selection ProcInit makes.
        blnRes = Me.ProcInit(True)
        _LoadFlag = False

    End Sub


#End Region

#Region "DRAG DROP"

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     画面が表示されるとき、スプレッドにフォーカスを与えます </summary>
    ''' --------------------------------------------------------------------
    Private Sub F_Gyoujiyotei_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Downキーでスプレッドにフォーカスを与えたいため、
        ' FpSpreadのメソッドを呼び出す
        ' フォーカスを与えた段階で初期セルの選択をしてしまうと
        ' Downキーでスプレッド内のフォーカス移動ができない
        Me.sprMonthJisuList.Focus()
        ' The month sheet is focused first and sprJisuList last, so sprJisuList ends with focus
        ' while both sheets start on row 0, column 2, the first input column.
        sprMonthJisuList.ActiveSheet.SetActiveCell(0, 2)
        Me.sprJisuList.Focus()
        sprJisuList.ActiveSheet.SetActiveCell(0, 2)

    End Sub
#End Region

#Region "年度変更時の処理"
    ''' <summary>
    ''' Order matters: SaveToClass still sees the old _JisuuNen, so edits are stored under the year
    ''' they were made for; swapping the steps would file them under the new year.
    ''' </summary>
    Private Sub cmbJisuuNen_SelectedIndexChanged() Handles cmbJisuuNen.SelectedIndexChanged

        ' ProcInit が学年を選ぶ間は何もしない
        If _LoadFlag Then Return

        ' 画面データをクラスに退避する
        SaveToClass()

        _JisuuNen = Me.cmbJisuuNen.SelectedValue

        ' スプレッドを初期化する
        InitializeSpread()

        ' スプレッドに時数を書き込む
        SetJisuuToSpread()

    End Sub
#End Region

#Region "スプレッド入力時に半角スペース削除"

    Private Sub sprJisuList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprJisuList.Change, sprMonthJisuList.Change
        Dim vsp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        Dim vsh As FarPoint.Win.Spread.SheetView = CType(sender, ComSpread.ComSpread).ActiveSheet
        Dim dcBuf As Decimal

        ' Only input cells are normalised; locked computed columns have TabStop off.
        If vsh.Cells(e.Row, e.Column).TabStop = True Then

            If vsh.Cells(e.Row, e.Column).Text = "" Then
                vsh.Cells(e.Row, e.Column).Value = 0
            End If

            ' Rounds by the fractional part: under .5 is floored, over .5 is raised, exactly .5 is
            ' kept; e.g. 3.3 becomes 3, 3.7 becomes 4, 3.5 stays 3.5.
            dcBuf = CDec(vsh.Cells(e.Row, e.Column).Value) - Math.Floor(CDec(vsh.Cells(e.Row, e.Column).Value))
            If CDbl(dcBuf) < 0.5 Then
                vsh.Cells(e.Row, e.Column).Value = Math.Floor(CDec(vsh.Cells(e.Row, e.Column).Value)).ToString
            ElseIf CDbl(dcBuf) > 0.5 Then
                vsh.Cells(e.Row, e.Column).Value = Math.Ceiling(CDec(vsh.Cells(e.Row, e.Column).Value))
            End If

            ' Totals, subtotals and annual columns are refreshed after every accepted edit.
            CalculateCells()
        End If

    End Sub

#End Region

#Region "スプレッドをクリックしたとき"

    Private Sub SPR_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJisuList.CellClick, sprMonthJisuList.CellClick

        Dim spr As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        Dim vsp As FarPoint.Win.Spread.SheetView = CType(sender, ComSpread.ComSpread).ActiveSheet
        ' カーソルをスプレッドに移動
        spr.Focus()

        ' A left click on an input cell keeps normal editing with dropping off; a click on a name
        ' or computed cell switches to single selection, allows dropping and moves to column 0 of
        ' that row.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If vsp.Cells(e.Row, e.Column).TabStop = True Then

                ' ドラッグを行う列でない場合は終了
                vsp.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                spr.AllowDrop = False

            Else

                ' 背景色を元に戻す
                spr.CustomResetBackColor(vsp.ActiveCell)
                vsp.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
                spr.AllowDrop = True
                ' The colour reset above used the active cell from before this move, so it
                ' restores the previously active cell.
                vsp.SetActiveCell(e.Row, 0)
            End If

        End If

    End Sub

#End Region

#Region "ペーストを行った後に空白時0設定"

    Private Sub spr_PasteItemExec(ByVal sender As Object, ByVal e As ComSpread.PasteItemExecEventArgs) Handles sprJisuList.PasteItemExec, sprMonthJisuList.PasteItemExec
        Dim vsp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        Dim vsh As FarPoint.Win.Spread.SheetView = CType(sender, ComSpread.ComSpread).ActiveSheet
        ' カーソルをスプレッドに移動
        vsp.Focus()

        ' After a paste into an input cell, blank becomes 0 and totals are recalculated; unlike
        ' the Change handler, no rounding is applied.
        If vsh.Cells(e.PasteRow, e.PasteCol).TabStop = True Then
            If vsh.Cells(e.PasteRow, e.PasteCol).Text = "" Then
                vsh.Cells(e.PasteRow, e.PasteCol).Value = 0
            End If

            Call CalculateCells() '合計
        End If

    End Sub
#End Region

#Region "時数クリア"
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim bas As JD_MSUBJECT
        Dim cmBase As JD_MSUBJECT
        Dim dlg As F_JisuClear
        Dim Row As Integer
        ' -1 means no clearing; it stays -1 unless the dialog reports another mode.
        Dim UpdMode As Integer = -1

        dlg = New F_JisuClear
        Try

            ' 全校の時は前期後期
            If _GakiSei = 0 Then
                ' The dialog's GakiSei is the inverse of _GakiSei: 0 here passes 1, anything else
                ' passes 0.
                dlg.GakiSei = 1
            Else
                dlg.GakiSei = 0
            End If

            dlg.TcGakiSei = G_TC.D_TC_INFO.Gakisei
            dlg.ShowDialog()

            UpdMode = CType(dlg.UpdMode, Integer)
        Finally
            If dlg IsNot Nothing Then
                dlg.Dispose()
            End If
        End Try

        If UpdMode = -1 Then
            Exit Sub

        ElseIf UpdMode = 4 Then

            ' 月別消し時
            For Row = 0 To 39
                ' Mode 4 zeroes months 2–13 of every row down to the first untagged row, subtotal
                ' rows included, then resets the twelve month labels before CalculateCells
                ' recomputes everything.
                bas = CType(Me.sprMonthJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT)

                If bas Is Nothing Then
                    Exit For
                End If

                For i As Integer = 2 To 13
                    Me.sprMonthJisuList_Sheet1.Cells(Row, i).Value = 0
                Next

            Next

            Me.lblMTotal1.Text = "0"
            Me.lblMTotal2.Text = "0"
            Me.lblMTotal3.Text = "0"
            Me.lblMTotal4.Text = "0"
            Me.lblMTotal5.Text = "0"
            Me.lblMTotal6.Text = "0"
            Me.lblMTotal7.Text = "0"
            Me.lblMTotal8.Text = "0"
            Me.lblMTotal9.Text = "0"
            Me.lblMTotal10.Text = "0"
            Me.lblMTotal11.Text = "0"
            Me.lblMTotal12.Text = "0"

            CalculateCells()
            Me.sprMonthJisuList.Focus()
            sprMonthJisuList.ActiveSheet.SetActiveCell(0, 2)
            Exit Sub
        End If

        ' クリア
        For Row = 0 To 39

            cmBase = CType(Me.sprJisuList_Sheet1.Cells(Row, 0).Tag, JD_MSUBJECT)

            If cmBase Is Nothing Then
                Exit For
            End If

            ' Modes 1–3 zero one term column (2, 3 or 4); mode 9 zeroes all of them, touching
            ' column 4 only when _GakiSei is 0; any other mode changes no cells but still
            ' recalculates.
            Select Case UpdMode
                Case 1
                    Me.sprJisuList_Sheet1.Cells(Row, 2).Value = 0

                Case 2
                    Me.sprJisuList_Sheet1.Cells(Row, 3).Value = 0

                Case 3
                    Me.sprJisuList_Sheet1.Cells(Row, 4).Value = 0

                Case 9
                    Me.sprJisuList_Sheet1.Cells(Row, 2).Value = 0
                    Me.sprJisuList_Sheet1.Cells(Row, 3).Value = 0
                    If _GakiSei = 0 Then
                        Me.sprJisuList_Sheet1.Cells(Row, 4).Value = 0
                    End If


            End Select

        Next

        ' Labels are reset to match the cleared columns before CalculateCells recomputes them from
        ' the sheet.
        Select Case UpdMode
            Case 1
                Me.lblTotal1.Text = "0.0"

            Case 2
                Me.lblTotal2.Text = "0.0"

            Case 3
                Me.lblTotal3.Text = "0.0"

            Case 9
                Me.lblTotal1.Text = "0.0"
                Me.lblTotal2.Text = "0.0"
                Me.lblTotal3.Text = "0.0"

        End Select

        CalculateCells()
        Me.sprJisuList.Focus()
        sprJisuList.ActiveSheet.SetActiveCell(0, 2)

    End Sub
#End Region

End Class
