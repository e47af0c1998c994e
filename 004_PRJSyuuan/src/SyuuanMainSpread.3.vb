' Edits one week of a lesson-plan grid whose sheet layout is fixed: row 0 holds each day's date
' (cell Tag) and holiday checkbox, row 1 holds the day's events, period rows run from row 2 in
' RowSpan steps, and the last row holds memos. SaveToClass copies the sheet into the in-memory
' P_CL/G_TC objects and SaveToDB writes those objects to the database in one transaction, so every
' editing action first calls SaveToClass to keep the two in step. After changing data, the actions
' re-aggregate unit totals through TangenMeateWeek, then call SetSyuuanData, SetBackColor and
' CustomSaveBackColorAll to repaint. _YJ picks plan (0) or actual data, and _MEMO picks one weekly
' memo (0) or one memo per day (1).
Imports FarPoint.Win.Spread.CellType
Imports ComSpread
Imports ComSpread.CustomTextCellType
Imports FarPoint.Win.Spread
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComShare.DA
Imports ComShare.DA.clsSharedData
Imports ComShare.MS
Imports ComClass
Imports ComTeacher

Imports ComDB
Imports ComDB.DBGlobal

Partial Public Class SyuuanMainSpread
    Inherits SyuuanSpread

#Region "「データ全般」"

    ''' <summary>
    ''' prmFlag has one entry per day, index 0 for day 1 through index 6 for day 7. SaveToClass runs
    ''' first so edits in other cells reach the objects before the chosen days are cleared and the
    ''' sheet is redrawn from those objects.
    ''' </summary>
    Public Sub SyuuanClear(ByVal prmFlag() As Boolean)

        SaveToClass()

        For intWeek As Integer = 1 To 7
            If prmFlag(intWeek - 1) = False Then
                Continue For
            End If

            ' データ削除 --------------------------------------------------------------------

            Dim intLeftCol As Integer = GetWeekLeftCol(True, intWeek)
            Dim DateString As String = Me.ActiveSheet.Cells(0, intLeftCol).Tag

            ' Period rows start at row 2 and stop before the memo row at RowCount - 1. Hidden rows
            ' are left untouched.
            For intRow As Integer = 2 To Me.ActiveSheet.RowCount - 2 Step RowSpan

                ' 行は非表示 -> skip
                If Me.ActiveSheet.Rows(intRow).Visible = False Then
                    Continue For
                End If

                Dim SYU As JD_SYUUAN = GetSyuuanInfo(intRow, intLeftCol)
                ' コメントクリア
                SYU.Comment = String.Empty
                ' 担任案クリア
                SYU.Modules.Clear()

                ' 休日区分
                Dim kbn = CType(Me.ActiveSheet.Cells(intRow, intLeftCol).CellType, CustomTextCellType)
                ' Resetting UserData to 0 clears the holiday type held by the day's left cell.
                kbn.UserData = 0

            Next

            ' In daily-memo mode, only the memos of the selected days are cleared, and only on the
            ' current plan or actual side.
            If _MEMO = 1 Then
                Dim m_Memo As JD_SYUUAN_MEMO = P_CL.L_JD_SYUUAN_MEMO.FindData(DateString)
                If _YJ = 0 Then
                    m_Memo.YMemo = String.Empty
                Else
                    m_Memo.JMemo = String.Empty
                End If
            End If

        Next

        ' The weekly memo is keyed by the first day's date. It is cleared whenever _MEMO is 0,
        ' even if every entry of prmFlag is False.
        If _MEMO = 0 Then
            ' 週単位メモ
            Dim SaveInfo As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag.ToString)
            If _YJ = 0 Then
                SaveInfo.YMemo = String.Empty
            Else
                SaveInfo.JMemo = String.Empty
            End If
        End If

        '---------------------------------------------------------------------------------


        Dim TangeMeateWeek As TangenMeateWeek = New TangenMeateWeek()
        ' Unit totals and counts are recalculated from the cleared data before the grid is
        ' repainted.
        TangeMeateWeek.SyuukeiAndKaisuuTangen(P_TCN, P_CL, _YJ, GetDate(1), Nothing)

        SetSyuuanData()
        SetBackColor()
        CustomSaveBackColorAll()

    End Sub

    ''' <summary>
    ''' Returns the JD_SYUUAN objects of every visible period cell for all seven days. SetMeateText
    ''' is skipped for prmSYU, so a caller that has just changed that object's modules can keep its
    ''' values; with Nothing, every cell is processed.
    ''' </summary>
    Public Function SaveToClass(Optional ByVal prmSYU As JD_SYUUAN = Nothing) As List(Of JD_SYUUAN)

        Dim SYUUANList As List(Of JD_SYUUAN) = New List(Of JD_SYUUAN)

        For intWeek As Integer = 1 To 7

            Dim intLeftCol As Integer = GetWeekLeftCol(True, intWeek)
            Dim DateString As String = Me.ActiveSheet.Cells(0, intLeftCol).Tag

            Dim holiday As Integer = 0
            ' The holiday checkbox value in row 0 becomes the 0/1 holiday flag. It is copied to
            ' the day's TC_YOTEI record and to each period record.
            If CBool(Me.ActiveSheet.Cells(0, intLeftCol).Value) = True Then
                holiday = 1
            End If

            Dim TCY As TC_YOTEI = DBGlobal.G_TC.L_TC_YOTEI.FindData(DateString)
            ' An unmatched lookup comes back with an empty TeacherId. A new record is then built
            ' and flagged AddFlg = 1, and a class id is filled in only for class teachers.
            If String.IsNullOrEmpty(TCY.TeacherId) = True Then
                TCY = New TC_YOTEI()
                If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(clsCst.先生区分.クラス担任) Then
                    TCY.ClassId = G_ClassId
                Else
                    TCY.ClassId = String.Empty
                End If
                TCY.TeacherId = G_TeacherId
                TCY.datDate = DateString
                TCY.Nendo = G_Nendo
                TCY.AddFlg = 1
                G_TC.L_TC_YOTEI.SetData(TCY)
            End If

            TCY.Yotei = Me.ActiveSheet.Cells(1, intLeftCol).Text
            TCY.KyujitsuFlg = holiday
            ' ModFlg is set on every day's record, so all seven are treated as modified.
            TCY.ModFlg = 1

            For intRow As Integer = 2 To Me.ActiveSheet.RowCount - 2 Step RowSpan

                ' 行は非表示 -> skip
                If Me.ActiveSheet.Rows(intRow).Visible = False Then
                    Continue For
                End If

                Dim RowInfo As RowInfo = CType(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)

                Dim SYU As JD_SYUUAN = GetSyuuanInfo(intRow, intLeftCol)
                SYU.Holiday = holiday

                ' 日付で授業情報を検索し保存（通常時）
                Dim JD_S As JD_SYUUAN = Me.P_CL.L_JD_SYUUAN.FindData(1 - SYU.YojitsuKbn, SYU.datDate, SYU.intTime)
                If Not String.IsNullOrEmpty(JD_S.datDate) Then
                    JD_S.Holiday = holiday
                End If

                If (prmSYU Is Nothing) = False AndAlso prmSYU Is SYU Then
                Else
                    ' めあて以外を設定
                    SetMeateText(intRow, intLeftCol)
                End If


                SYUUANList.Add(SYU)

            Next

        Next

        SaveMmemo()

        ' Runs after all cells are written, so the plan/actual map reflects the updated records.
        Me.P_CL.L_JD_SYUUAN.UpdateYojituMap()

        ' 全項目確認フラグ
        If ((P_ZENKOKAKUNIN Is Nothing) = False) Then
            SaveZenkoKakuninFlag()
        End If

        Return SYUUANList

    End Function

    ''' <summary>
    ''' The save record is keyed by the date of day 1. When Monday is empty the record is new, so
    ''' its keys are filled in and it is registered once with SetData.
    ''' </summary>
    Private Sub SaveMmemo()

        ' 週案保存
        Dim SaveInfo As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag.ToString)
        If String.IsNullOrEmpty(SaveInfo.Monday) Then
            ' 初セーブ
            SaveInfo.TeacherId = G_TeacherId
            SaveInfo.Nendo = G_Nendo
            SaveInfo.Monday = Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag.ToString
            Me.P_CL.L_JD_SYUUAN_SAVE.SetData(SaveInfo)
        End If

        If _YJ = 0 Then
            SaveInfo.YojitsuKbn = 0
        Else
            SaveInfo.YojitsuKbn = 1
        End If


        ' Memos always live in the last sheet row.
        Dim intMemoRow As Integer = Me.ActiveSheet.RowCount - 1

        If _MEMO = 0 Then
            If _YJ = 0 Then
                ' In weekly mode the whole memo is read from column 1, the left column of day 1.
                SaveInfo.YMemo = Me.ActiveSheet.Cells(intMemoRow, 1).Text
            Else
                SaveInfo.JMemo = Me.ActiveSheet.Cells(intMemoRow, 1).Text
            End If

            ' 日付単位のメモは表示を週案メモに戻す
            SaveInfo.MemoKbn = 0
        Else
            ' メモ
            For intWeek As Integer = 1 To 7
                Dim intLeftCol As Integer = GetWeekLeftCol(True, intWeek)
                Dim strDate As String = CStr(Me.ActiveSheet.Cells(0, intLeftCol).Tag)
                '--------------------------------------------------------------------------------
                ' メモ保存用クラスインスタンスを作成（予定実績は表示部で判定）
                Dim Memo As JD_SYUUAN_MEMO = Me.P_CL.L_JD_SYUUAN_MEMO.FindData(strDate)
                ' データが未作成なら追加
                If String.IsNullOrEmpty(Memo.Date) Then
                    Memo.TeacherId = G_TeacherId
                    Memo.Nendo = G_Nendo
                    Memo.Date = strDate
                    Me.P_CL.L_JD_SYUUAN_MEMO.LIST.Add(Memo)
                End If

                If _YJ = 0 Then
                    Memo.YMemo = Me.ActiveSheet.Cells(intMemoRow, intLeftCol).Text
                Else
                    Memo.JMemo = Me.ActiveSheet.Cells(intMemoRow, intLeftCol).Text
                End If
            Next

            ' 日付単位
            SaveInfo.MemoKbn = 1

        End If

    End Sub

    ''' <summary>
    ''' In read-only mode nothing is written except the confirmation flag.
    ''' </summary>
    Public Sub SaveToDB()

        ' 読込専用 --------------------------------------------------------------------------------

        If Me.P_READONLY = True Then

            ' 全項目確認フラグ
            If ((Me.P_ZENKOKAKUNIN Is Nothing) = False) Then
                SaveZenkoKakuninFlag()
            End If

            Return

        End If

        '----------------------------------------------------------------------------------------

        Dim SYUUANList As List(Of JD_SYUUAN) = SaveToClass()

        ' Connect is paired with DisConnect in Finally, so the connection closes on success or
        ' failure. Any exception rolls back the transaction and is thrown again to the caller.
        DBGlobal.G_DB.Connect()
        Try

            SaveToClass()

            DBGlobal.G_DB.BeginTransaction()

            ' LIST(0) must exist, so at least one plans record has to be loaded before saving.
            Me.P_TCN.L_TC_PLANS.LIST(0).TeacherId = GL.clsGlobal.G_TeacherId

            Me.P_TCN.L_TC_PLANS.insertUpdateM_PLANS(Me.P_TCN.L_TC_PLANS.LIST(0))

            ' 印刷設定は日付単位で全部保存
            DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

            '2018先生用週案コメント強制保存処理実施(40道徳対応)
            '問題ないようだが、初期値が１なのに先生用にするとフォーカスがずれると保存されなくなる為
            '強制保存するように対応
            If Me.P_READONLY = False Then
                DBGlobal.G_TC.L_TC_YOTEI.updateM_YOTEI()
                ' Column 1 is the left column of day 1, since (1 - 1) * ColSpan + 1 = 1, so this
                ' Tag is the week's first date.
                Me.P_CL.L_JD_SYUUAN_KOMA.Save(Me.ActiveSheet.Cells(0, 1).Tag)

                Dim SaveInfo As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag.ToString)
                Me.P_CL.L_JD_SYUUAN_SAVE.insertUpdateM_SYUUAN_SAVE(SaveInfo)

                Me.P_CL.L_JD_SYUUAN_MEMO.Save()

                ' Cleanup runs against the subject list before the lesson records are saved.
                Me.P_CL.L_JD_SYUUAN.Cleanup(Me.P_CL.L_JD_MSUBJECT)

                Me.P_CL.L_JD_SYUUAN.Save()
            End If

            '自動学習ソフト最適化用余白時数データ
            If String.IsNullOrEmpty(G_JidoId) = False Then
                Me.P_CL.L_JD_JISUU.Save()
            End If

            ' クラス担任以外の場合は最新クラスの教科書へ統一
            If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(clsCst.先生区分.クラス担任) Then
                Me.P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.UpdateEx(DBGlobal.G_DB, G_TeacherId, G_Nen, G_ClassId)
                Me.P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.UpdateEx(DBGlobal.G_DB, G_TeacherId, G_Nen, G_ClassId)
            Else
                Me.P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.UpdateEx(DBGlobal.G_DB, G_TeacherId, -1, String.Empty)
                Me.P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.UpdateEx(DBGlobal.G_DB, G_TeacherId, -1, String.Empty)
            End If

            ' クラス担任以外の場合は最新クラスの分類項目へ統一
            If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(clsCst.先生区分.クラス担任) Then
                Me.P_TCN.L_TC_BUNRUI_KOMOKU.Update(DBGlobal.G_DB, G_TeacherId, G_Nen)
            Else
                Me.P_TCN.L_TC_BUNRUI_KOMOKU.Update(DBGlobal.G_DB, G_TeacherId)
            End If

            DBGlobal.G_DB.Commit()

            ' After commit, the lesson list is reloaded with the filters it was last loaded with,
            ' and the grid is rebuilt from the database state.
            Me.P_CL.L_JD_SYUUAN.SelectList(Me.P_CL.L_JD_SYUUAN._TeacherId, Me.P_CL.L_JD_SYUUAN._SyuuanType, Me.P_CL.L_JD_SYUUAN._Option)

            ' データ再設定
            Me.SetSyuuanData()

        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the confirmation flag at most once per saved week: it returns early when LoadFlg is
    ''' nonzero, and sets LoadFlg to 1 in memory after the update inside its own transaction.
    ''' </summary>
    Public Sub SaveZenkoKakuninFlag()

        Dim SaveInfo As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag.ToString)

        ' すでに付けてある場合は何もしない
        If SaveInfo.LoadFlg <> 0 Then
            Return
        End If

        DBGlobal.G_DB.Connect()
        Try

            DBGlobal.G_DB.BeginTransaction()

            Me.P_CL.L_JD_SYUUAN_SAVE.UpdateKakuninFlag(SaveInfo)
            SaveInfo.LoadFlg = 1

            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Sub

#End Region

#Region "「めあて自動作成」"

    ''' <summary>
    ''' Applies a unit/goal change at a period cell and passes it on to later lessons through
    ''' TangenMeateWeek. When prmCondition is Nothing, the cell-detail dialog supplies the
    ''' condition, or performs a swap. Otherwise the caller has already updated the cell's
    ''' JD_SYUUAN.
    ''' </summary>
    Private Sub Domino(ByVal intRow As Integer, ByVal intCol As Integer, ByVal prmMeate As TangenMeateWeek.Enumめあて, ByVal prmCondition As TangenMeateCondition)

        Dim RowInfo As RowInfo = CType(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
        Dim strDay As String = CType(Me.ActiveSheet.Cells(0, GetWeekLeftCol(False, intCol)).Tag, String)
        Dim SYU As JD_SYUUAN = GetSyuuanInfo(intRow, intCol)

        Dim TangeMeateWeek As TangenMeateWeek = New TangenMeateWeek()
        Dim intTime As Integer = SYU.intTime

        Dim blnReLoadFlag As Boolean = True
        Dim blnMeateNeedSaveFlag As Boolean = False
        ' Aggregates the units up to the target day and period before the dialog or the paste
        ' check uses them.
        TangeMeateWeek.SyuukeiTangen(P_TCN, P_CL, _YJ, GetDate(1), strDay, RowInfo.Time, False)

        Dim P_TC_PRINT_DEFAULT As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案貼付け情報()

        Dim blnUpdateFlag As Boolean
        ' Print setting S02 = "0" turns on update mode for the later paste check. S03 (used below)
        ' records whether the confirmation message has already been shown.
        If P_TC_PRINT_DEFAULT.S02 = "0" Then
            blnUpdateFlag = True
        Else
            blnUpdateFlag = False
        End If

        ' 既に条件指定がある場合は日付張り付け
        If prmCondition Is Nothing = True Then

            SaveToClass()

            Using frm As New F_KomaDetail
                frm.P_YJ = _YJ
                frm.P_DATE = GetDateString(intCol)
                frm.P_DAY = strDay
                frm.P_KOMA = GetKomaInfo(intRow)
                frm.P_標準１時数の分数 = F_Syuuan2021.G_標準１時数の分数
                frm.P_TCN = Me.P_TCN
                frm.P_CL = Me.P_CL
                frm.P_FX = Me.P_FX
                frm.P_SYUUAN = SYU
                frm.P_WK = TangeMeateWeek
                frm.P_WEEK = cmbWeek.SelectedValue

                '予定実績区分取得
                If rdbPlan.Checked Then
                    frm.P_YJ = 0
                Else
                    frm.P_YJ = 1
                End If

                ' On cancel, the grid is only repainted from the objects that SaveToClass has just
                ' updated, and no paste happens.
                If frm.ShowDialog(Me.Parent) = Windows.Forms.DialogResult.Cancel Then

                    SetSyuuanData()
                    SetBackColor()
                    CustomSaveBackColorAll()

                    Return
                End If

                ' After a swap, aggregation restarts from the day and period chosen in the dialog,
                ' and update mode is forced on.
                If frm.P_IREKAE Then
                    ' いれかえ
                    strDay = frm.P_DAY
                    intTime = frm.P_KOMA.Time
                    TangeMeateWeek.SyuukeiTangen(P_TCN, P_CL, _YJ, GetDate(1), strDay, intTime, False)
                    blnUpdateFlag = True
                Else
                    PaintMeate(intRow, intCol)
                    TangeMeateWeek.SetSyuukeiData(P_TCN, SYU)
                    blnReLoadFlag = False
                    blnMeateNeedSaveFlag = True
                End If

                prmCondition = frm.P_CONDITION
            End Using

        Else
            ' Passing SYU keeps SaveToClass from running SetMeateText on the cell whose module the
            ' caller just set.
            SaveToClass(SYU)
            TangeMeateWeek.SetSyuukeiData(P_TCN, SYU)
            blnReLoadFlag = False
            blnMeateNeedSaveFlag = True
        End If

        Dim CapMeates As List(Of TangenMeateRun) = TangeMeateWeek.CheckPasteTangen(P_TCN, P_CL, _YJ, strDay, intTime, blnReLoadFlag, blnUpdateFlag, True, prmCondition)
        ' The question appears only the first time matches are found, because S03 is set to "1"
        ' right away and marked for saving.
        If CapMeates.Count > 0 Then
            If P_TC_PRINT_DEFAULT.S03 = "0" Then

                P_TC_PRINT_DEFAULT.S03 = "1"
                P_TC_PRINT_DEFAULT.ModFlg = 1

                ' Answering No re-aggregates and runs the paste check again with update forced
                ' True, and stores S02 = "0" so later calls start in update mode.
                If clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.Q0556台帳貼付け更新条件来期以降无) = Windows.Forms.DialogResult.No Then
                    TangeMeateWeek.SyuukeiTangen(P_TCN, P_CL, _YJ, GetDate(1), strDay, intTime, False)
                    If blnMeateNeedSaveFlag Then
                        TangeMeateWeek.SetSyuukeiData(P_TCN, SYU)
                    End If
                    CapMeates = TangeMeateWeek.CheckPasteTangen(P_TCN, P_CL, _YJ, strDay, intTime, blnReLoadFlag, True, True, prmCondition)
                    P_TC_PRINT_DEFAULT.S02 = "0"
                    P_TC_PRINT_DEFAULT.ModFlg = 1
                End If

            End If
        End If
        TangeMeateWeek.PasteSyuuan(CapMeates, prmMeate)

        SetSyuuanData()
        SetBackColor()
        CustomSaveBackColorAll()

    End Sub

    ''' <summary>
    ''' Fills the memo row from the objects and mirrors SaveMmemo. In weekly mode the text goes to
    ''' column 1, and for daily mode each day's left column holds that day's memo.
    ''' </summary>
    Public Sub PaintMemo()

        Dim intMemoRow As Integer = Me.ActiveSheet.RowCount - 1

        If _MEMO = 0 Then
            Dim SaveInfo As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag)

            If _YJ = 0 Then
                Me.ActiveSheet.Cells(intMemoRow, 1).Text = SaveInfo.YMemo
            Else
                Me.ActiveSheet.Cells(intMemoRow, 1).Text = SaveInfo.JMemo
            End If

            ' ColSpan * 5 + 1 is the left column of day 6, because (6 - 1) * ColSpan + 1 gives the
            ' same value. In weekly mode this cell is blanked.
            Me.ActiveSheet.Cells(intMemoRow, ColSpan * 5 + 1).Value = String.Empty

        Else
            For intWeek As Integer = 1 To 7

                Dim intLeftCol As Integer = GetWeekLeftCol(True, intWeek)
                Dim strDate As String = CStr(Me.ActiveSheet.Cells(0, intLeftCol).Tag)

                Dim Memo As JD_SYUUAN_MEMO = Me.P_CL.L_JD_SYUUAN_MEMO.FindData(strDate)

                If _YJ = 0 Then
                    Me.ActiveSheet.Cells(intMemoRow, intLeftCol).Text = Memo.YMemo
                Else
                    Me.ActiveSheet.Cells(intMemoRow, intLeftCol).Text = Memo.JMemo
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Handles a unit pick on the active cell. prmKYO Nothing with prmKaisuu -1 opens the cell for
    ''' free text and stops. Nothing with any other count clears the unit. Otherwise the unit and
    ''' its goal text are stored, and Domino spreads the change.
    ''' </summary>
    Protected Overrides Sub TangenMeateClick(ByVal prmKYO As TC_KYOUKASHO_TANGEN, ByVal prmKaisuu As Integer, ByVal prmMTE As TC_MEATE)

        ' セル編集終了
        Me.CancelCellEditing()

        SaveToClass()

        Dim TangeMeateData As JD_SYUUAN = Me.GetSyuuanInfo(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
        Dim condition As TangenMeateCondition = New TangenMeateCondition()

        ' The condition is built from the first module before the module is changed, so Modules
        ' must not be empty.
        condition.Add(TangeMeateData.Modules(0).SubjectCd, TangeMeateData.Modules(0).SubjectSeqNo)

        If prmKYO Is Nothing Then
            If prmKaisuu = -1 Then
                ' セル編集開始
                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Locked = False
                Me.StartCellEditing(EventArgs.Empty, False)
                Return
            End If

            ' テキスト削除
            TangeMeateData.Modules(0).TangenCd = String.Empty
            TangeMeateData.Modules(0).Kaisuu = 0
            TangeMeateData.Modules(0).Comment = String.Empty

        Else
            TangeMeateData.Modules(0).TangenCd = prmKYO.KyoukashoTangenCd
            TangeMeateData.Modules(0).BunkatuNo = prmKYO.BunkatuNo
            ' prmKaisuu is zero-based while Kaisuu is a one-based count, so index 0 becomes lesson
            ' 1.
            TangeMeateData.Modules(0).Kaisuu = prmKaisuu + 1

            ' 過去の情報を消す
            TangeMeateData.Modules(0).Comment = String.Empty

            If prmMTE Is Nothing = False Then
                TangeMeateData.Modules(0).Comment = prmMTE.Meate
            End If

        End If

        Domino(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, TangenMeateWeek.Enumめあて.移動, condition)

    End Sub

#End Region

#Region "「時間・日付」"

    ''' <summary>
    ''' The caption of the date header checkbox is the display date. GetDate and GetDateEx return
    ''' the date key kept in its Tag.
    ''' </summary>
    Private Function GetDateString(ByVal intCol As Integer) As String
        Dim cell As CustomCheckBoxCellType = CType(Me.ActiveSheet.Cells(0, GetWeekLeftCol(False, intCol)).CellType, CustomCheckBoxCellType)
        Return cell.Caption
    End Function

    Private Function GetDate(ByVal intWeek As Integer) As String
        Return Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, intWeek)).Tag.ToString
    End Function

    Private Function GetDateEx(ByVal intCol As Integer) As String
        Return Me.ActiveSheet.Cells(0, GetWeekLeftCol(False, intCol)).Tag.ToString
    End Function

    ''' <summary>
    ''' Each sheet column's Tag holds the day number (1 to 7) of the day it belongs to.
    ''' </summary>
    Public Function GetWeek(ByVal intCol As Integer) As Integer
        Return CType(Me.ActiveSheet.Columns(intCol).Tag, Integer)
    End Function

    ''' <summary>
    ''' With blnWeek True, intCol is already a day number. Otherwise it is a sheet column, and the
    ''' day number is read from that column's Tag. For example, with a ColSpan of 3, day 2 starts at
    ''' (2 - 1) * 3 + 1 = 4, because column 0 sits left of all days.
    ''' </summary>
    Public Function GetWeekLeftCol(ByVal blnWeek As Boolean, ByVal intCol As Integer) As Integer

        Dim intWeek As Integer = GetWeek(intCol)
        If blnWeek = True Then
            intWeek = intCol
        End If

        Return (intWeek - 1) * ColSpan + 1

    End Function


    ''' <summary>
    ''' Returns Nothing for rows without a RowInfo, for the header rows, for the memo row, and for
    ''' cells without a Tag. The lookup uses RowInfo.Row rather than intRow, so the row's tag
    ''' decides which cell holds the record.
    ''' </summary>
    Public Function GetSyuuanInfo(ByVal intRow As Integer, ByVal intCol As Integer) As JD_SYUUAN

        Dim RowInfo As RowInfo = CType(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
        If RowInfo Is Nothing Then Return Nothing

        ' 時刻ヘッダーより上なら何も無し
        If RowInfo.Row < 2 Then Return Nothing

        ' 備考欄なら何もなし
        If RowInfo.Row = Me.ActiveSheet.RowCount - 1 Then Return Nothing

        If Me.ActiveSheet.Cells(RowInfo.Row, GetWeekLeftCol(False, intCol)).Tag Is Nothing Then Return Nothing

        Return CType(Me.ActiveSheet.Cells(RowInfo.Row, GetWeekLeftCol(False, intCol)).Tag, JD_SYUUAN)

    End Function

    Public Sub SetSyuuanInfo(ByVal intRow As Integer, ByVal intCol As Integer, ByVal prmSYU As JD_SYUUAN)
        Dim RowInfo As RowInfo = CType(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
        Me.ActiveSheet.Cells(RowInfo.Row, GetWeekLeftCol(False, intCol)).Tag = prmSYU
    End Sub

    Private Enum Enumセルタイプ

        なし = 0

        行事 = 1

        総括 = 2

        週案 = 3

    End Enum

    ''' <summary>
    ''' The cell type is kept in the Tag of the cell two columns right of the day's left column.
    ''' </summary>
    Private Function GetCellType(ByVal intRow As Integer, ByVal intCol As Integer) As Enumセルタイプ

        Return CType(Me.ActiveSheet.Cells(intRow, GetWeekLeftCol(False, intCol) + 2).Tag, Enumセルタイプ)

    End Function

    Private Sub SetCellTypeEx(ByVal intRow As Integer, ByVal intCol As Integer, ByVal prmType As Enumセルタイプ)

        Me.ActiveSheet.Cells(intRow, GetWeekLeftCol(False, intCol) + 2).Tag = prmType

    End Sub

#End Region

#Region "時間割取込み"

    Public Sub ReadJikanwari()

        ' Saving first lets the import dialog see the current edits. The grid and hour counts are
        ' refreshed only when the dialog returns OK.
        SaveToClass()

        Using F_ReadWeekPlan As New F_ReadWeekPlan

            F_ReadWeekPlan.P_TCN = Me.P_TCN
            F_ReadWeekPlan.P_CL = Me.P_CL
            F_ReadWeekPlan.P_WEEK = cmbWeek.SelectedValue
            F_ReadWeekPlan.P_YJ = _YJ

            If F_ReadWeekPlan.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SetSyuuan()
                If Not (P_JISUU Is Nothing) Then
                    P_JISUU.CalculateJisuu()
                End If
            End If
        End Using

    End Sub

#End Region

    ''' <summary>
    ''' Copies plan data into actual data for the whole week. Days ticked in the dialog get the plan
    ''' copied in, while unticked days only get an empty actual record where none exists yet. Memos
    ''' are copied from the plan memo to the actual memo at the same time.
    ''' </summary>
    Public Sub PasteYotei()

        Using F_SyuuanPaste As New F_SyuuanPaste

            ' 予定貼付ダイアログを表示
            F_SyuuanPaste.P_DAILYMEMO = _MEMO
            If F_SyuuanPaste.ShowDialog(Me.Parent) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            For intWeek As Integer = 1 To 7

                Dim strDate As String = GetDate(intWeek)
                Dim SYU As JD_SYUUAN

                ' 日メモ貼付け
                If _MEMO = 1 AndAlso _
                    F_SyuuanPaste.P_PASTEMEMO AndAlso F_SyuuanPaste.P_PASTE(intWeek - 1) Then

                    ' メモ保存用クラスインスタンスを作成（予定欄から始める）
                    Dim Memo As JD_SYUUAN_MEMO = Me.P_CL.L_JD_SYUUAN_MEMO.FindData(strDate)

                    ' データが未作成なら追加
                    If String.IsNullOrEmpty(Memo.Date) = True Then
                        Memo.TeacherId = G_TeacherId
                        Memo.Date = strDate
                        Me.P_CL.L_JD_SYUUAN_MEMO.LIST.Add(Memo)
                    End If

                    Memo.JMemo = Memo.YMemo

                    ' 週単位メモの場合
                Else
                    ' 週案保存
                    Dim SaveInfo As JD_SYUUAN_SAVE = Me.P_CL.L_JD_SYUUAN_SAVE.FindData(Me.ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag)

                    SaveInfo.JMemo = SaveInfo.YMemo
                End If

                ' 予定貼付
                For intRow As Integer = 2 To Me.ActiveSheet.RowCount - 2 Step RowSpan

                    ' 行は非表示 -> skip
                    If Me.ActiveSheet.Rows(intRow).Visible = False Then
                        Continue For
                    End If

                    Dim RowInfo As RowInfo = CType(Me.ActiveSheet.Rows(intRow).Tag, RowInfo)
                    ' まず予定情報を日付で検索
                    Dim JD_Y = Me.P_CL.L_JD_SYUUAN.FindData(JD_SYUUAN.eYojituKBN.予定, GetDate(intWeek), RowInfo.Time)
                    ' Periods without a plan record are skipped entirely, so no actual record is
                    ' created for them.
                    If String.IsNullOrEmpty(JD_Y.datDate) = True Then
                        ' 予定が無ければスキップ
                        Continue For
                    End If

                    ' 次に実績情報を日付で検索
                    SYU = Me.P_CL.L_JD_SYUUAN.FindData(JD_SYUUAN.eYojituKBN.実績, GetDate(intWeek), RowInfo.Time)
                    If F_SyuuanPaste.P_PASTE(intWeek - 1) = False Then
                        ' 貼り付けない場合

                        ' 実績情報が無ければ新規作成
                        If String.IsNullOrEmpty(SYU.datDate) = True Then
                            ' A new actual record gets one blank module, with subject 0, no unit
                            ' and 0 minutes.
                            SYU = CreateSyuuanInfo(intRow, intWeek, RowInfo.Time)

                            Dim JD_MOD As JD_MODULE = New JD_MODULE
                            JD_MOD.SubjectSeqNo = 0
                            JD_MOD.SubjectCd = 0
                            JD_MOD.TangenCd = String.Empty
                            JD_MOD.Comment = String.Empty
                            JD_MOD.Kaisuu = 0
                            JD_MOD.Minutes = 0D

                            SYU.Modules.Add(JD_MOD)
                        End If

                    Else
                        ' 貼り付ける場合

                        ' 存在する場合は実績情報に上書きコピー
                        If Not SYU Is Nothing = True Then
                            JD_Y.Copy(SYU)
                        Else
                            ' 存在しない場合は実績情報を新規作成
                            SYU = JD_Y.Copy

                        End If
                    End If

                    ' 予定実績区分は実績に変更
                    SYU.YojitsuKbn = JD_SYUUAN.eYojituKBN.実績
                    Me.P_CL.L_JD_SYUUAN.SetData(SYU)

                Next

            Next

            Me.P_CL.L_JD_SYUUAN.UpdateYojituMap()

            ' 総括時数再設定
            Dim TangeMeateWeek As TangenMeateWeek = New TangenMeateWeek()
            ' After pasting, totals are re-aggregated from day 1, then the grid and hour counts
            ' are refreshed.
            TangeMeateWeek.SyuukeiAndKaisuuTangen(Me.P_TCN, Me.P_CL, _YJ, GetDate(1), Nothing)

            SetSyuuanData()
            SetBackColor()
            CustomSaveBackColorAll()

            If Not (P_JISUU Is Nothing) Then
                P_JISUU.CalculateJisuu()
            End If
        End Using

    End Sub

#Region "クラス週案取込"

    Public Sub LoadClassSyuuan()

        SaveToClass()

        Dim strDate As String = GetDate(1)

        ' Class lesson data for the week starting at day 1 must exist. Otherwise a message is
        ' shown and nothing is imported.
        Dim KomaList As List(Of JD_SYUUAN_KOMA) = Me.P_CL.C_JD_SYUUAN_KOMA.FindList(strDate, _YJ, False)

        If KomaList.Count = 0 Then
            clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.I0457クラス週案が登録されていないため取り込めません)
            Exit Sub
        End If

        ' Copies the class data for the week range selected in the combo box, then rebuilds the
        ' plan/actual map and totals before the grid is redrawn.
        Me.P_CL.CopyClassSyuuan(strDate, cmbWeek.SelectedValue.WeekF, cmbWeek.SelectedValue.WeekT, _YJ)
        Me.P_CL.L_JD_SYUUAN.UpdateYojituMap()

        Dim TangeMeateWeek As TangenMeateWeek = New TangenMeateWeek
        TangeMeateWeek.SyuukeiAndKaisuuTangen(P_TCN, P_CL, _YJ, GetDate(1), Nothing)

        SetSyuuan()

        If Not (P_JISUU Is Nothing) Then
            P_JISUU.CalculateJisuu()
        End If

    End Sub

#End Region

End Class
