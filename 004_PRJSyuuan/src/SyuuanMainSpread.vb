' Shows one teacher's week as a grid of lesson records (JD_SYUUAN) keyed by date and time slot,
' and switches between two record sets chosen by _YJ (0 or 1) and two memo layouts chosen by
' _MEMO. The radio-button and checkbox handlers first flush grid edits into P_CL through
' SaveToClass, then change the mode field, then redraw through SetSyuuan, SetMemoRow, SetBackColor
' or SetSyuuanData. SetYojitu, SetMemoKubun and SetOption read the stored week settings back into
' the controls. They raise _LoadFlag around those changes so the handlers exit early instead of
' saving and redrawing again. SetSyuuan rebuilds the whole week: header dates, event row, slots,
' data and colors, and it may open dialogs to import or auto-fill the week.
Option Explicit On
Option Strict Off
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports ComSpread
Imports ComClass
Imports ComTeacher
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComShare.CS
Imports ComControl

Partial Public Class SyuuanMainSpread
    Inherits SyuuanSpread


    '抽出期間Combo'
#Region "抽出期間"
    ''' <summary>
    ''' The selected week's WeekF value (yyyyMMdd) is the source of the Monday used by most methods
    ''' here, and its P_YJ is kept equal to _YJ after each mode change.
    ''' </summary>
    Public WithEvents cmbWeek As WeekComboBox
#End Region
    '行事予定の表示'
#Region "行事予定の表示"
    Public WithEvents chkGyoji As ComCheckBox
#End Region
    '実施予定'
#Region "実施予定"
    Public WithEvents rdbPlan As ComRadioButton
    Public WithEvents rdbJisi As ComRadioButton
#End Region
    'つぶやき'
#Region "つぶやき"
    Public WithEvents rdbMemo1 As ComRadioButton
    Public WithEvents rdbMemo2 As ComRadioButton
#End Region
    'オプション'
#Region "オプション"
    Public WithEvents chkOption As ComCheckBox
    Public WithEvents cmbOption As ComClassicComboBox

#End Region
#Region "プロパティ"
    Public cmbGaki As ComControl.ComHimaGakiCombo
    ''' <summary>
    ''' Strides for the loops that walk lesson rows from row 2 (RowSpan) and day groups from column
    ''' 1 (ColSpan); each day occupies ColSpan columns.
    ''' </summary>
    Private RowSpan As Integer
    Private ColSpan As Integer
    '背景色 20100916'
    Private Color_予定 As System.Drawing.Color
    ''' <summary>
    ''' SetBackColor paints the header row and column with Color_予定 when _YJ is 0 and with Color_実績
    ''' when it is 1.
    ''' </summary>
    Private Color_実績 As System.Drawing.Color

    ''' <summary>
    ''' _YJ is passed as the set selector to FindData and slot lookups; it is 0 when rdbPlan is
    ''' checked and 1 otherwise.
    ''' </summary>
    Private _YJ As Integer
    ''' <summary>
    ''' _MEMO is 0 when rdbMemo1 is checked and 1 otherwise; on paste, 0 copies the memo kept on the
    ''' weekly JD_SYUUAN_SAVE record and 1 copies one JD_SYUUAN_MEMO per date.
    ''' </summary>
    Private _MEMO As Integer
    ''' <summary>
    ''' Week that SetSyuuan restores into cmbWeek (and whose Gaki it restores into cmbGaki) when the
    ''' import dialog is cancelled.
    ''' </summary>
    Private _Week As ComTeacher.TC_PERIOD_WEEK
    ''' <summary>
    ''' Set while code changes the controls, so that their change handlers return at once instead of
    ''' saving and redrawing.
    ''' </summary>
    Private _LoadFlag As Boolean
#End Region
#Region "全校確認"
    'S-20130808 全校確認 機能付加
    Public WithEvents P_ZENKOKAKUNIN As ComHimaCheckBox
#End Region


#Region "実施予定"
    'S-20120712 チェックボックスをラジオボタンに変更
    '終了:クラスの更新
    '表示:表の初期化、クラスからの表示
    Private Sub rdbPlan_CheckedChanged() Handles rdbPlan.CheckedChanged, rdbJisi.CheckedChanged
        ' Returns at once when the buttons are being set from code under _LoadFlag.
        If _LoadFlag = True Then Exit Sub

        ' Grid edits must reach P_CL before the mode changes, because the redraw below rebuilds
        ' the sheet from P_CL and would drop them.
        Call SaveToClass(Nothing)

        ' Moving to set 1: if the week has no real set-1 data yet, it is built from set 0 before
        ' drawing.
        If rdbPlan.Checked = False Then
            _YJ = 1
            ' Only the Monday record for time 1 is probed; an empty date or DummyFlag 1 there
            ' counts as "not yet copied" for the whole week.
            Dim mSyuuan As JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(1, GetDate(1), 1)
            If String.IsNullOrEmpty(mSyuuan.datDate) = True OrElse mSyuuan.DummyFlag = 1 Then

                ' Editable case: copy the slot layout, redraw, then let the user pick in
                ' F_SyuuanPaste which days keep their content.
                If P_READONLY = False Then
                    '実績データのコピーは随時行なう'
                    P_CL.L_JD_SYUUAN_KOMA.Copy(GetDate(1))

                    '表示の更新'
                    SetSyuuan()

                    Using F_SyuuanPaste As New F_SyuuanPaste
                        F_SyuuanPaste.P_DAILYMEMO = _MEMO
                        ' The memo is saved only when the dialog returns OK; the record copies
                        ' below run whatever the result.
                        If F_SyuuanPaste.ShowDialog(Me.Parent) = Windows.Forms.DialogResult.OK Then
                            'コピーする場合のみつぶやきの保存処理を行なう'
                            SaveMmemo()
                        End If
                        'つぶやきコピー時の学グルデータのコピー
                        If _MEMO = 0 AndAlso F_SyuuanPaste.P_PASTEMEMO Then
                            ' Weekly memo layout: the weekly record is found by the date tag in
                            ' header row 0, and its YMemo becomes JMemo.
                            Dim JD_SYUUAN_SAVE As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(CType(Me.ActiveSheet.Cells(0, Me.GetWeekLeftCol(True, 1)).Tag, String))
                            JD_SYUUAN_SAVE.JMemo = JD_SYUUAN_SAVE.YMemo
                        End If
                        For i% = 1 To 7
                            Dim strDate$ = GetDate(i)
                            'つぶやきの保存処理'
                            If _MEMO = 1 AndAlso F_SyuuanPaste.P_PASTEMEMO AndAlso F_SyuuanPaste.P_PASTE(i - 1) Then
                                Dim JD_SYUUAN_MEMO As JD_SYUUAN_MEMO = P_CL.L_JD_SYUUAN_MEMO.FindData(strDate)
                                If String.IsNullOrEmpty(JD_SYUUAN_MEMO.Date) = True Then
                                    JD_SYUUAN_MEMO.TeacherId = G_TeacherId
                                    JD_SYUUAN_MEMO.Date = strDate

                                    P_CL.L_JD_SYUUAN_MEMO.LIST.Add(JD_SYUUAN_MEMO)
                                End If
                                JD_SYUUAN_MEMO.JMemo = JD_SYUUAN_MEMO.YMemo
                            End If

                            ' Rows start at 2, advance by RowSpan and stop at RowCount - 2; for
                            ' example RowCount 12 with RowSpan 2 visits rows 2, 4, 6, 8 and 10.
                            ' Hidden rows are skipped.
                            For j As Integer = 2 To ActiveSheet.RowCount - 2 Step RowSpan
                                If Me.ActiveSheet.Rows(j).Visible = False Then Continue For
                                Dim rowInfo As RowInfo = CType(Me.ActiveSheet.Rows(j).Tag, RowInfo)

                                Dim JD_SYUUAN As JD_SYUUAN
                                Dim JD_SYUUAN_SAVE As JD_SYUUAN
                                ' The set-0 and set-1 records for this date and time are paired
                                ' through Copy, and the set-1 record is then marked real
                                ' (DummyFlag 0). Days not ticked in the dialog keep the slot but
                                ' lose comment and modules.
                                JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN.FindData(0, strDate, rowInfo.Time)
                                JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(1, strDate, rowInfo.Time)
                                JD_SYUUAN_SAVE.Copy(JD_SYUUAN)
                                JD_SYUUAN.DummyFlag = 0
                                JD_SYUUAN.YojitsuKbn = 1
                                If F_SyuuanPaste.P_PASTE(i - 1) = False Then
                                    JD_SYUUAN.Comment = String.Empty
                                    JD_SYUUAN.Modules.Clear()
                                End If
                                P_CL.L_JD_SYUUAN.SetData(JD_SYUUAN)
                            Next
                        Next
                        ' The map is rebuilt once, after all SetData calls for the seven days.
                        P_CL.L_JD_SYUUAN.UpdateYojituMap()

                        ' Recounts set-1 tangen data for the week starting at GetDate(1).
                        Dim Tangen As New TangenMeateWeek
                        Tangen.SyuukeiAndKaisuuTangen(P_TCN, P_CL, 1, GetDate(1), Nothing)

                    End Using
                Else
                    ' Read-only case: set-1 records are still made from set 0 so the grid has
                    ' rows, but with DummyFlag 1 and no comment or modules, so the probe above
                    ' still sees the week as not copied.
                    P_CL.L_JD_SYUUAN_KOMA.Copy(GetDate(1))

                    For i% = 1 To 7
                        For j As Integer = 2 To Me.ActiveSheet.RowCount - 2 Step RowSpan
                            If Me.ActiveSheet.Rows(j).Visible = False Then Continue For
                            Dim rowInfo As RowInfo = CType(Me.ActiveSheet.Rows(j).Tag, RowInfo)
                            Dim JD_SYUUAN_oya As JD_SYUUAN
                            Dim JD_SYUUAN_ko As JD_SYUUAN
                            JD_SYUUAN_oya = Me.P_CL.L_JD_SYUUAN.FindData(0, GetDate(i), rowInfo.Time)
                            JD_SYUUAN_ko = JD_SYUUAN_oya.Copy()
                            JD_SYUUAN_ko.DummyFlag = 1
                            JD_SYUUAN_ko.YojitsuKbn = 1
                            JD_SYUUAN_ko.Comment = String.Empty
                            JD_SYUUAN_ko.Modules.Clear()
                            P_CL.L_JD_SYUUAN.SetData(JD_SYUUAN_ko)
                        Next
                    Next
                    P_CL.L_JD_SYUUAN.UpdateYojituMap()
                End If
            End If

            '表示の更新'
            SetSyuuan()
        Else
            ' Returning to set 0 needs no copying, only a redraw.
            _YJ = 0

            '表示の更新'
            SetSyuuan()
        End If

        ' The hour-count panel follows the same set as the grid and is recounted after the switch.
        If P_JISUU.Visible = True Then
            If rdbPlan.Checked Then
                P_JISUU.YJ = 0
            Else
                P_JISUU.YJ = 1
            End If
            P_JISUU.ColumnVisible()
            P_JISUU.CalculateJisuu()
        End If

        ' cmbWeek shows state for the current set, so it gets the new _YJ and is repainted.
        cmbWeek.P_YJ = _YJ
        cmbWeek.Refresh()

    End Sub
#End Region

#Region "つぶやき"
    'S-20120712 チェックボックスをラジオボタンに変更
    '終了:クラスの更新
    '    表示の更新
    Private Sub rdbMemo_CheckedChanged() Handles rdbMemo1.CheckedChanged, rdbMemo2.CheckedChanged
        ' Skips both the save and the redraw when the buttons are set from code.
        If _LoadFlag = True Then Exit Sub
        Call SaveToClass(Nothing)

        If rdbMemo1.Checked = True Then
            _MEMO = 0
        Else
            _MEMO = 1
        End If

        '表示の更新'
        Call SetMemoRow()
        Call SetBackColor()
        Call PaintMemo()

    End Sub
#End Region

#Region "オプション"
    'S-20120712 チェックボックスをラジオボタンに変更
    '終了:独自クラスの更新
    '   修宣データの操作(変更のみ)
    Private Sub chkOption_CheckedChanged() Handles chkOption.CheckedChanged
        If _LoadFlag = True Then Exit Sub
        If chkOption Is Nothing Then Exit Sub
        Dim Monday As Date = clsUtil.GetMonday(clsUtil.StringToDate(cmbWeek.SelectedValue.WeekF, "yyyyMMdd"))
        If chkOption.Checked Then
            ' AsaKatudouFlg holds both controls in one number: the combo index, plus 10 when the
            ' box is checked. For example, index 1 checked gives 11 and unchecked gives 1;
            ' SetOption decodes it by testing against 10. Only the first TC_PLANS entry is used.
            P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg = cmbOption.SelectedIndex + 10
            cmbOption.Enabled = True
        Else
            P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg = cmbOption.SelectedIndex
            cmbOption.Enabled = False
        End If
        ' The lesson data is redrawn so the new option takes effect in the grid.
        Call SetSyuuanData()
    End Sub

    Private Sub cmbOption_SelectedIndexChanged() Handles cmbOption.SelectedIndexChanged
        If _LoadFlag = True Then Exit Sub

        Dim Monday As Date = clsUtil.GetMonday(clsUtil.StringToDate(cmbWeek.SelectedValue.WeekF, "yyyyMMdd"))
        If chkOption.Checked Then
            ' Same encoding as chkOption_CheckedChanged, so changing only the combo keeps the
            ' checked state.
            P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg = cmbOption.SelectedIndex + 10
        Else
            P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg = cmbOption.SelectedIndex
        End If
        Call SetSyuuanData()

    End Sub

#End Region
    '全校確認
#Region "全校確認"
    Private Sub chkZenkoKakunin_CheckedChanged() Handles P_ZENKOKAKUNIN.CheckedChanged

        If _LoadFlag = True Then Exit Sub
        ' The weekly save record is found by the selected week's Monday; the flag changes only for
        ' a week with LoadFlg 1.
        Dim TCW As TC_PERIOD_WEEK = CType(Me.cmbWeek.SelectedItem, TC_PERIOD_WEEK)
        Dim JDS As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(TCW.Monday)
        If JDS.LoadFlg = 1 Then
            If P_ZENKOKAKUNIN.Checked Then
                ' YKakunin belongs to set 0 (rdbPlan) and JKakunin to set 1, so each set keeps its
                ' own confirmation.
                If rdbPlan.Checked Then
                    JDS.YKakunin = True
                Else
                    JDS.JKakunin = True
                End If
            Else
                If rdbPlan.Checked Then
                    JDS.YKakunin = False
                Else
                    JDS.JKakunin = False
                End If
            End If
            ' Repaints cmbWeek so its display follows the changed flag.
            cmbWeek.Refresh()
        End If
    End Sub
#End Region

    '科目選択'
    Protected Overrides Sub KamokuMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked menu item's Tag holds the subject; Nothing means "clear the subject".
        Dim JD_MSUBJECT As JD_MSUBJECT = CType(CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag, JD_MSUBJECT)
        Dim JD_SYUUAN As JD_SYUUAN = GetSyuuanInfo(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
        Dim bln移動 As Boolean = False
        Dim TangenTextDpMode As TangenMeateCondition = Nothing
        ' Clearing touches only the first module and returns when there is none.
        If JD_MSUBJECT Is Nothing Then
            If JD_SYUUAN.Modules.Count = 0 Then Exit Sub
            ' If the old subject had a tangen set, it is remembered in TangenTextDpMode and bln移動
            ' is set, so Domino runs below instead of a plain repaint.
            If JD_SYUUAN.Modules(0).SubjectCd <> 0 AndAlso Not String.IsNullOrEmpty(JD_SYUUAN.Modules(0).TangenCd) Then
                TangenTextDpMode = New TangenMeateCondition
                TangenTextDpMode.Add(JD_SYUUAN.Modules(0).SubjectCd, JD_SYUUAN.Modules(0).SubjectSeqNo)
                bln移動 = True
            End If

            JD_SYUUAN.Modules(0).SubjectCd = 0
            JD_SYUUAN.Modules(0).TangenCd = String.Empty
            JD_SYUUAN.Modules(0).SubjectSeqNo = 0
            JD_SYUUAN.Modules(0).Comment = String.Empty
            PaintKamokuRow(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
        Else
            '20110222
            SetMeateText(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)

            ' A slot without modules gets one whose Minutes come from the JD_SYUUAN_KOMA record
            ' for the week's first date, current _YJ and this row's time.
            If JD_SYUUAN.Modules.Count = 0 Then
                Dim JD_MODULE As New JD_MODULE
                Dim Date1 As String = CType(ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag, String)
                Dim rowInfo As RowInfo = CType(Me.ActiveSheet.Rows(ActiveSheet.ActiveRowIndex).Tag, RowInfo)
                Dim JD_SYUUAN_KOMA As JD_SYUUAN_KOMA = P_CL.L_JD_SYUUAN_KOMA.FindData(Date1, _YJ, rowInfo.Time)
                JD_MODULE.SubjectCd = 0
                JD_MODULE.SubjectSeqNo = 0
                JD_MODULE.TangenCd = String.Empty
                JD_MODULE.Minutes = JD_SYUUAN_KOMA.Minutes
                JD_SYUUAN.Modules.Add(JD_MODULE)
            End If
            ' Choosing the subject that is already set, compared after 科目連番変換, ends here so its
            ' tangen, count and comment stay.
            If JD_SYUUAN.Modules(0).SubjectCd = JD_MSUBJECT.SubjectCd AndAlso JD_SYUUAN.Modules(0).SubjectSeqNo = clsUtil.科目連番変換(JD_MSUBJECT.SubjectCd, JD_MSUBJECT.SubjectSeqNo, JD_MSUBJECT.BaseFlg) Then Exit Sub
            If JD_SYUUAN.Modules(0).SubjectCd <> 0 AndAlso Not String.IsNullOrEmpty(JD_SYUUAN.Modules(0).TangenCd) Then
                TangenTextDpMode = New TangenMeateCondition
                TangenTextDpMode.Add(JD_SYUUAN.Modules(0).SubjectCd, JD_SYUUAN.Modules(0).SubjectSeqNo)
                bln移動 = True
            End If

            ' A new subject resets Kaisuu, TangenCd and Comment, since they belonged to the old
            ' one.
            JD_SYUUAN.Modules(0).SubjectCd = JD_MSUBJECT.SubjectCd
            JD_SYUUAN.Modules(0).SubjectSeqNo = clsUtil.科目連番変換(JD_MSUBJECT.SubjectCd, JD_MSUBJECT.SubjectSeqNo, JD_MSUBJECT.BaseFlg)
            JD_SYUUAN.Modules(0).Kaisuu = 0
            JD_SYUUAN.Modules(0).TangenCd = String.Empty
            JD_SYUUAN.Modules(0).Comment = String.Empty

            ' For the 専科 teacher kind, a fixed comment is set when the JUNKYO record for grade
            ' G_Nen and this subject has JunkyoCd "SN".
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                Dim JdJunkyo As JD_SYUUAN_JUNKYO
                JdJunkyo = P_CL.L_JD_SYUUAN_JUNKYO.Pickup(G_Nen, JD_MSUBJECT.SubjectCd)
                If Not JdJunkyo Is Nothing AndAlso JdJunkyo.JunkyoCd = "SN" Then
                    JD_SYUUAN.Modules(0).Comment = "「専科で実施」"
                End If
            End If
        End If

        ' Domino handles the case where an old tangen was replaced; otherwise only this row is
        ' repainted. The hour count is refreshed in both cases.
        If bln移動 Then
            Domino(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex, TangenMeateWeek.Enumめあて.移動, TangenTextDpMode)
        Else
            PaintKamokuRow(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
        End If
        If P_JISUU.Visible = True Then
            P_JISUU.CalculateJisuu()
        End If
    End Sub


    '時間選択'
    Protected Overrides Sub MinuteMenuClick(ByVal decMinute As Decimal)
        Dim JD_SYUUAN As JD_SYUUAN = GetSyuuanInfo(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
        ' Only the first module's minutes change; the slot must already hold at least one module.
        JD_SYUUAN.Modules(0).Minutes = decMinute

        PaintKamokuRow(ActiveSheet.ActiveRowIndex, GetWeekLeftCol(False, ActiveSheet.ActiveColumnIndex))
        If P_JISUU.Visible = True Then
            P_JISUU.CalculateJisuu()
        End If
    End Sub

    Protected Overrides Sub MeateMenuClick(ByVal strMeate As String)
        Dim rowInfo As RowInfo = CType(Me.ActiveSheet.Rows(ActiveSheet.ActiveRowIndex).Tag, RowInfo)
        Dim JD_SYUUAN As JD_SYUUAN = GetSyuuanInfo(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
        ' Comment is written both to the first module and straight into the active cell, with no
        ' row repaint.
        JD_SYUUAN.Modules(0).Comment = strMeate
        ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).Text = strMeate
    End Sub

#Region "予定実績"
    Public Sub SetYojitu(ByVal blnCheckBox As Boolean)
        ' With P_JISSI set, set 1 is forced and the controls and stored week setting are not read.
        If P_JISSI = True Then
            _YJ = 1
            Exit Sub
        End If
        ' Read-only mode keeps the current _YJ.
        If P_READONLY Then
            '読込専用の場合はデータがで決まる'
            Exit Sub
        End If

        Dim Monday As Date = clsUtil.GetMonday(clsUtil.StringToDate(cmbWeek.SelectedValue.WeekF, "yyyyMMdd"))
        ' The weekly save record is keyed by Monday; an empty TeacherId means nothing is saved for
        ' that week, so set 0 is used.
        Dim JD_SYUUAN_SAVE As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(Monday.ToString("yyyyMMdd"))
        If String.IsNullOrEmpty(JD_SYUUAN_SAVE.TeacherId) Then
            _YJ = 0
        Else
            _YJ = JD_SYUUAN_SAVE.YojitsuKbn
        End If

        ' Buttons are changed under _LoadFlag so rdbPlan_CheckedChanged does not save and copy
        ' data during loading.
        If blnCheckBox AndAlso Not P_READONLY Then
            _LoadFlag = True
            If _YJ = 0 Then
                rdbPlan.Checked = True
            Else
                rdbJisi.Checked = True
            End If
            _LoadFlag = False
        End If
        ' cmbWeek is updated whether or not the buttons were touched.
        cmbWeek.P_YJ = _YJ
        cmbWeek.Refresh()
    End Sub
#End Region

#Region "つぶやき"
    Public Sub SetMemoKubun(ByVal blnCheckBox As Boolean)
        Dim Monday As Date = clsUtil.GetMonday(clsUtil.StringToDate(cmbWeek.SelectedValue.WeekF, "yyyyMMdd"))
        Dim JD_SYUUAN_SAVE As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(Monday.ToString("yyyyMMdd"))
        ' As in SetYojitu: no saved week means memo layout 0, otherwise the stored MemoKbn.
        If String.IsNullOrEmpty(JD_SYUUAN_SAVE.TeacherId) Then
            _MEMO = 0
        Else
            _MEMO = JD_SYUUAN_SAVE.MemoKbn
        End If

        ' _LoadFlag keeps rdbMemo_CheckedChanged from saving and redrawing while the buttons are
        ' set.
        If blnCheckBox Then
            _LoadFlag = True
            If _MEMO = 0 Then
                rdbMemo1.Checked = True
            Else
                rdbMemo2.Checked = True
            End If
            _LoadFlag = False
        End If
    End Sub
#End Region

#Region "オプション"
    Public Sub SetOption(ByVal blnCheckBox As Boolean)
        If chkOption Is Nothing Then Exit Sub

        _LoadFlag = True
        ' Decodes AsaKatudouFlg as written by the option handlers: below 10 means unchecked with
        ' the value itself compared to E午前Set, otherwise 10 is subtracted first. Values matching
        ' neither case leave the combo index unchanged.
        If P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg < 10 Then
            chkOption.Checked = False
            Select Case P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg
                Case ComClass.JD_SYUUAN_JUNKYO.E午前Set.Set１
                    cmbOption.SelectedIndex = 0
                Case ComClass.JD_SYUUAN_JUNKYO.E午前Set.Set２
                    cmbOption.SelectedIndex = 1
            End Select
            cmbOption.Enabled = False
        Else
            chkOption.Checked = True
            Select Case P_TCN.L_TC_PLANS.LIST(0).AsaKatudouFlg - 10
                Case ComClass.JD_SYUUAN_JUNKYO.E午前Set.Set１
                    cmbOption.SelectedIndex = 0
                Case ComClass.JD_SYUUAN_JUNKYO.E午前Set.Set２
                    cmbOption.SelectedIndex = 1
            End Select
            cmbOption.Enabled = True
        End If
        _LoadFlag = False

    End Sub

#End Region

    '表の作成'
    Public Function SetSyuuan() As Boolean
        ' Header dates must be set first, because SetGyojiYotei and later steps read the date tags
        ' in row 0.
        SetWeekday()
        SetGyojiYotei()

        Dim KekkaKoma As SyuuanSpread.Enum結果

        '初期表示時にonとoffのデータがごっちゃになっている'
        '修宣データを探す'
        If P_ZENKOKAKUNIN IsNot Nothing Then
            Dim strDate As String = CType(ActiveSheet.Cells(0, GetWeekLeftCol(True, 1)).Tag, String)
            Dim JDS As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(strDate)
            _LoadFlag = True
            If JDS.LoadFlg = 0 Then
                P_ZENKOPANEL.Enabled = False
                P_ZENKOKAKUNIN.Checked = False
            Else
                Dim JD_SYUNA As JD_SYUUAN = P_CL.L_JD_SYUUAN.FindData(_YJ, strDate, 1)
                If JD_SYUNA.DummyFlag = 1 Then
                    P_ZENKOPANEL.Enabled = False
                    P_ZENKOKAKUNIN.Checked = False
                Else
                    P_ZENKOPANEL.Enabled = True
                    If _YJ = 0 Then
                        P_ZENKOKAKUNIN.Checked = JDS.YKakunin
                    Else
                        P_ZENKOKAKUNIN.Checked = JDS.JKakunin
                    End If
                End If
            End If
            _LoadFlag = False
        End If

        ' SetKoma reports whether slot data is missing, multiple or new; an editable sheet with no
        ' data or multiple data shows a message and then opens F_ReadWeekPlan in automatic mode.
        KekkaKoma = SetKoma()
        SetSyuuanData()
        SetBackColor()
        CustomSaveBackColorAll()
        If (KekkaKoma = Enum結果.時間割なし OrElse KekkaKoma = Enum結果.時間割複数) AndAlso P_READONLY = False Then
            If KekkaKoma = Enum結果.時間割なし Then
                Call MS.clsMsg.ShowMessage(Me.FindForm, MS.clsMsg.メッセージID.Ｍ１９３)
            Else
                Call MS.clsMsg.ShowMessage(Me.FindForm, MS.clsMsg.メッセージID.Ｍ２２１)
            End If
            Using F_ReadWeekPlan As New F_ReadWeekPlan
                F_ReadWeekPlan.P_TCN = P_TCN
                F_ReadWeekPlan.P_CL = P_CL
                F_ReadWeekPlan.P_WEEK = cmbWeek.SelectedValue
                F_ReadWeekPlan.P_JIDOID = G_JidoId
                F_ReadWeekPlan.P_YJ = _YJ
                F_ReadWeekPlan.P_AUTO = True

                ' Cancel: the week's slot records are deleted, the stored week (and its Gaki) is
                ' put back into the combos, modes are re-read, and SetSyuuan is called again for
                ' that week under _LoadFlag; this call then returns False.
                If F_ReadWeekPlan.ShowDialog(Me.FindForm) = Windows.Forms.DialogResult.Cancel Then
                    _LoadFlag = True
                    P_CL.L_JD_SYUUAN_KOMA.DeleteWeek(F_ReadWeekPlan.P_WEEK.WeekF)
                    If _Week.Gaki <> G_Gaki Then
                        cmbGaki.SelectedValue = _Week.Gaki
                        cmbWeek.Initialize(P_TCN, cmbGaki.SelectedValue)
                    End If
                    cmbWeek.SelectedValue = _Week
                    SetYojitu(False)
                    If _YJ = 0 Then
                        rdbPlan.Checked = True
                    Else
                        rdbJisi.Checked = True
                    End If
                    SetMemoKubun(True)

                    SetSyuuan()
                    _LoadFlag = False
                    Return False
                End If

                ' After an import, slots and data are read again and the result is treated as 新規
                ' so the auto-input dialog below is offered.
                SetKoma()
                SetSyuuanData()
                KekkaKoma = Enum結果.新規
            End Using
        End If
        'Ｍ１９３、Ｍ２２１で取込を実行しなかった場合でも自動入力処理を行う。
        If KekkaKoma = Enum結果.新規 AndAlso P_READONLY = False Then
            '経過時間の入力メニューを自動表示する'
            Using F_AutoInsert As New F_AutoInsert
                ' On OK the grid is saved first, so the paste of F_AutoInsert's selection for the
                ' current set and week works on current data, and the grid is then redrawn.
                If F_AutoInsert.ShowDialog(Me.Parent) = Windows.Forms.DialogResult.OK Then
                    Call SaveToClass(Nothing)
                    Dim Tangen As New TangenMeateWeek
                    Tangen.SyuukeiAndPasteTangen(P_TCN, P_CL, _YJ, F_AutoInsert.P_MEATE, GetDate(1), Nothing)

                    Call SetSyuuanData()

                End If
            End Using
        End If

        ' False comes only from the cancelled import above; every other path ends here.
        Return True
    End Function

    Public Sub SetWeekday()
        Dim Monday As Date
        Dim pTC_PERIOD_WEEK As TC_PERIOD_WEEK = cmbWeek.SelectedValue
        Monday = clsUtil.GetMonday(clsUtil.StringToDate(pTC_PERIOD_WEEK.WeekF, "yyyyMMdd"))

        ' Steps over the first column of each day group (1, 1 + ColSpan, ...) and gives each the
        ' next date. The yyyyMMdd tag in row 0 is the date that other methods read back from the
        ' sheet.
        For i As Integer = 1 To (ActiveSheet.ColumnCount - 1) Step ColSpan
            ActiveSheet.Cells(0, i).Tag = Monday.ToString("yyyyMMdd")
            ' A day is locked when it falls outside the period or the sheet is read-only.
            ActiveSheet.Cells(0, i).Locked = P_TCN.L_TC_PERIOD_WEEK.Is期間外(Monday.ToString("yyyyMMdd")) Or P_READONLY
            Dim pCustomCheckBoxCellType As CustomCheckBoxCellType = CType(ActiveSheet.Cells(0, i).CellType, CustomCheckBoxCellType)
            pCustomCheckBoxCellType.ChangeBackColor = False
            pCustomCheckBoxCellType.TextAlign = ButtonTextAlign.TextLeftPictureRight
            ' Caption shows month, day and abbreviated weekday in the current culture's format.
            pCustomCheckBoxCellType.Caption = Monday.ToString("M月d日(ddd)")
            Monday = Monday.AddDays(1)
        Next

    End Sub


    Public Sub SetGyojiYotei()
        ' Row 1 holds event text; its label comes from the first TC_PLANS entry, and chkGyoji only
        ' shows or hides the row.
        ActiveSheet.Cells(1, 0).Text = P_TCN.L_TC_PLANS.LIST(0).GyoujiNm

        If chkGyoji.Checked = True Then
            Me.ActiveSheet.Rows(1).Visible = True
        Else
            Me.ActiveSheet.Rows(1).Visible = False
        End If

        For i% = 1 To (ActiveSheet.ColumnCount - 1) Step ColSpan
            ' Looks up each day's event record by the date tag in row 0; an empty TeacherId means
            ' no record.
            Dim TC_YOTEI As TC_YOTEI = ComDB.DBGlobal.G_TC.L_TC_YOTEI.FindData(ActiveSheet.Cells(0, i).Tag.ToString)

            If Not String.IsNullOrEmpty(TC_YOTEI.TeacherId) Then
                ActiveSheet.Cells(1, i).Text = TC_YOTEI.Yotei
                ActiveSheet.Cells(1, i).Tag = TC_YOTEI
                ' With a record, the header checkbox in row 0 follows KyujitsuFlg = 1; without
                ' one, it is checked when GetWeek for that column returns 6 or more.
                If TC_YOTEI.KyujitsuFlg = 1 Then ActiveSheet.Cells(0, i).Value = True Else ActiveSheet.Cells(0, i).Value = False
            Else
                ActiveSheet.Cells(1, i).Text = String.Empty
                ActiveSheet.Cells(1, i).Tag = Nothing
                If GetWeek(i) >= 6 Then ActiveSheet.Cells(0, i).Value = True Else ActiveSheet.Cells(0, i).Value = False
            End If

        Next
    End Sub

    Public Sub SetBackColor()
        '先頭'
        For i As Integer = 0 To ActiveSheet.RowCount - 1
            If _YJ = 0 Then
                ActiveSheet.Cells(i, 0).BackColor = Color_予定
            Else
                ActiveSheet.Cells(i, 0).BackColor = Color_実績
            End If
            CustomSaveBackColorCell(ActiveSheet.Cells(i, 0))
        Next
        For j As Integer = 1 To ActiveSheet.ColumnCount - 1
            If _YJ = 0 Then
                ActiveSheet.Cells(0, j).BackColor = Color_予定
            Else
                ActiveSheet.Cells(0, j).BackColor = Color_実績
            End If
            CustomSaveBackColorCell(ActiveSheet.Cells(0, j))
        Next

        ' The body colors are set per day group by the SetBackColor overload that takes a column.
        For i As Integer = 1 To (ActiveSheet.ColumnCount - 1) Step ColSpan
            SetBackColor(i)
        Next


    End Sub

End Class
