Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

''' <summary>
''' 週案の作成の右の操作盤のボタン: 開くダイアログに今の週・予定/実施を渡し、OK の結果を C_CL (と G_TC・C_TCN) に入れて表示し直す。
''' 保存は メニューに戻る (OnCloseButton) がまとめて行う (学期・時間割・標準時数の設定を開く前にも)。
''' </summary>
Partial Public Class F_Syuuan

    ''' <summary>表示中の週</summary>
    Private Function ShownWeek() As ComTeacher.TC_PERIOD_WEEK
        ' This is Nothing when no week is selected. ShowHistory and btnSettings_Click check for
        ' that.
        Return DirectCast(cmbWeek.SelectedItem, ComTeacher.TC_PERIOD_WEEK)
    End Function

    ''' <summary>P_OPTION・P_PASTE の番号 (0 月曜 ～ 6 日曜) の日付。GetDay の番号は 0 が日曜。</summary>
    Private Function MondayFirstDay(ByVal prmIndex As Integer) As String
        ' Index 0 (Monday) gives GetDay(1), and index 6 (Sunday) gives GetDay(0).
        Return GetDay((prmIndex + 1) Mod 7)
    End Function

    ''' <summary>クリア: 選んだ曜日の、今の予定/実施の朝と時限のコマを空にする。</summary>
    Private Sub btnSyuuanClear_Click(sender As Object, e As EventArgs) Handles btnSyuuanClear.Click
        ' Validate commits the cell being edited before the data is changed underneath it.
        Me.Validate()
        Using f As New F_SyuuanClear
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
            For i As Integer = 0 To 6
                If Not f.P_OPTION(i) Then Continue For
                ' The eight slots t = 0 to 7 are cleared in place on the records FindData returns.
                For t As Integer = 0 To 7
                    Dim syu As ComClass.JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(_YJKbn, MondayFirstDay(i), t)
                    syu.Comment = String.Empty
                    syu.Modules.Clear()
                Next
            Next
        End Using
        ' The week is redrawn, and then the hours are recomputed from the cleared slots.
        subChgWeek(False, True)
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    ''' <summary>メモ: 週のメモ (予定・実施) を書く。</summary>
    Private Sub btnMemo_Click(sender As Object, e As EventArgs) Handles btnMemo.Click
        Me.Validate()
        ' GetPlans runs before the memo dialog works on C_CL.
        GetPlans()
        Using f As New F_SyuuanMemo With {.P_TCN = C_TCN, .P_CL = C_CL, .P_MONDAY = GetDay(1)}
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        ' Only the memo changes here, so the hours are not recomputed.
        subChgWeek(False, True)
    End Sub

    ''' <summary>時間割の読込: 時間割の一つを、表示中の週の今の予定/実施に読み込む。</summary>
    Private Sub btnJikanwariSet_Click(sender As Object, e As EventArgs) Handles btnJikanwariSet.Click
        Me.Validate()
        ' 時間割が一つも無ければ読み込むものが無い
        If C_CL.L_JD_JIKANWARI_NAME.Count = 0 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.対象がありません, "時間割")
            Return
        End If
        Using f As New F_ReadWeekPlan With {.P_TCN = C_TCN, .P_CL = C_CL, .P_WEEK = ShownWeek(), .P_YJ = _YJKbn, .P_JIDOID = G_JidoId}
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        subChgWeek(False, True)
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    ''' <summary>予定の貼付 (実施のとき): 選んだ曜日の予定のコマを実施に写す。予定の無いコマはそのまま。</summary>
    Private Sub btnPlanPaste_Click(sender As Object, e As EventArgs) Handles btnPlanPaste.Click
        Me.Validate()
        Using f As New F_SyuuanPaste With {.P_DAILYMEMO = 0}
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
            For i As Integer = 0 To 6
                If Not f.P_PASTE(i) Then Continue For
                For t As Integer = 0 To 7
                    Dim y As ComClass.JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(YJKbn.Yotei, MondayFirstDay(i), t)
                    ' A plan slot with no TeacherId has no plan, so the actual slot stays as it
                    ' was.
                    If String.IsNullOrEmpty(y.TeacherId) Then Continue For
                    Dim j As New ComClass.JD_SYUUAN With {.TeacherId = y.TeacherId, .ClassId = y.ClassId, .JidoId = y.JidoId, .Nendo = y.Nendo, .datDate = y.datDate,
                                                          .intTime = y.intTime, .YojitsuKbn = YJKbn.Jisseki, .DummyFlag = y.DummyFlag, .Comment = y.Comment}
                    ' The modules are copied into new JD_MODULE objects, so the actual record does
                    ' not share modules with the plan.
                    j.Modules.AddRange(y.Modules.Select(Function(m) New ComClass.JD_MODULE With {.SubjectCd = m.SubjectCd, .SubjectSeqNo = m.SubjectSeqNo, .Minutes = m.Minutes}))
                    C_CL.L_JD_SYUUAN.SetData(j)
                Next
            Next
            ' The week memo is copied from plan to actual only when that option is checked.
            If f.P_PASTEMEMO Then GetSave().JMemo = GetSave().YMemo
        End Using
        subChgWeek(False, True)
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    ''' <summary>前週の参照: 表示中の週の前の週を、横の窓に読むだけで出す (週・予定/実施を変えると出し直す)。</summary>
    Private Sub btnBeforeRefer_Click(sender As Object, e As EventArgs) Handles btnBeforeRefer.Click
        ' The window is reused unless it was never made or has been closed. A new one is placed
        ' 230 pixels left of this form's right edge.
        If F_SyuuanHistory Is Nothing OrElse F_SyuuanHistory.IsDisposed Then
            F_SyuuanHistory = New Global.PRJ_Syuuan.F_SyuuanHistory
            F_SyuuanHistory.Location = New Point(Me.Right - F_SyuuanHistory.Width - 230, Me.Top + 60)
        End If
        F_SyuuanHistory.Show(Me)
        ShowHistory()
    End Sub

    Private Sub ShowHistory() Handles cmbWeek.SelectedValueChanged, rdbResult.CheckedChanged
        ' During a reload, while the window is hidden, or with no week selected, nothing is
        ' redrawn.
        If _LoadFlg OrElse F_SyuuanHistory Is Nothing OrElse Not F_SyuuanHistory.Visible OrElse ShownWeek() Is Nothing Then Return
        F_SyuuanHistory.P_CL = C_CL
        F_SyuuanHistory.P_TCN = C_TCN
        F_SyuuanHistory.P_YJ = If(rdbResult.Checked, YJKbn.Jisseki, YJKbn.Yotei)
        ' Seven days before the shown Monday gives the previous week.
        F_SyuuanHistory.P_MONDAY = ComShare.clsUtil.StringToDate(ShownWeek().Monday, "yyyyMMdd").AddDays(-7)
        F_SyuuanHistory.ShowWeek()
    End Sub

    ''' <summary>時数の表示: 科目ごとの時数の窓を横に出す。ChgF_SyuuanJisu が今の週・予定/実施・学級で計算し直す。</summary>
    Private Sub btnCallJisuu_Click(sender As Object, e As EventArgs) Handles btnCallJisuu.Click
        Me.Validate()
        If F_SyuuanJisu Is Nothing OrElse F_SyuuanJisu.IsDisposed Then
            F_SyuuanJisu = New Global.PRJ_Syuuan.F_SyuuanJisu
            F_SyuuanJisu.Location = New Point(Me.Right - F_SyuuanJisu.Width - 230, Me.Top + 60)
        End If
        F_SyuuanJisu.Show(Me)
        ' Opening the window uses All, while edits elsewhere only use CalcOnly.
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

    ''' <summary>行事予定表: 表示中の週 (月曜～日曜) の行事予定を行事予定表で書き、行事の行と休日に出し直す。</summary>
    Private Sub btnEventPlan_Click(sender As Object, e As EventArgs) Handles btnEventPlan.Click
        Me.Validate()
        ' 週案の作成で書いた行事は、行事予定表が読む前に書いておく
        G_DB.Connect()
        Try
            ' The events written here are stored first, so the event planner reads them.
            G_TC.L_TC_YOTEI.updateM_YOTEI()
        Finally
            G_DB.DisConnect(True)
        End Try
        ' The planner covers Monday (GetDay(1)) to Sunday (GetDay(0)) of the shown week.
        Using f As New PRJ_Gyoujiyotei.F_Gyoujiyotei With {.P_FROM = ComShare.clsUtil.StringToDate(GetDay(1), "yyyyMMdd"), .P_TO = ComShare.clsUtil.StringToDate(GetDay(0), "yyyyMMdd")}
            If f.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        G_DB.Connect()
        Try
            ' The events are reloaded from the database after the planner's OK, replacing the list
            ' written above.
            G_TC.L_TC_YOTEI = New ComTeacher.LIST_TC_YOTEI(G_DB, G_TeacherId)
        Finally
            G_DB.DisConnect(True)
        End Try
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    ''' <summary>学期の設定・時間割の設定・標準時数の設定: 今までの入力を書いて (標準時数の設定は保存で学級のデータを読み直す)、週案から の画面を開き、戻ると学期・週・科目を読み直す。</summary>
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnGakkiSet.Click, btnJikanwari.Click, btnTukiJisuu.Click
        ' All input is saved before a settings form can change periods, weeks or subjects.
        OnCloseButton()
        Me.Hide()
        If sender Is btnGakkiSet Then
            Using f As New F_Gakki With {.起動モード = F_Gakki.Enum起動モード.週案から, .C_TCN = C_TCN, .C_CL = C_CL, .MenuNo = Me.MenuNo, .P_FX = C_FX}
                f.ShowDialog(Me)
            End Using
        ElseIf sender Is btnJikanwari Then
            Using f As New F_WeekPlan With {.起動モード = F_WeekPlan.Enum起動モード.週案から, .C_TCN = C_TCN, .C_CL = C_CL, .MenuNo = Me.MenuNo, .P_FX = C_FX}
                f.ShowDialog(Me)
            End Using
        Else
            Using f As New F_TukiJisu With {.起動モード = F_TukiJisu.Enum起動モード.週案から, .C_TCN = C_TCN, .C_CL = C_CL, .MenuNo = Me.MenuNo, .P_FX = C_FX}
                f.ShowDialog(Me)
            End Using
        End If
        Me.Show()
        ' The shown week and term are remembered before the combos are rebuilt. A missing week is
        ' kept as -1.
        Dim week As Integer = If(ShownWeek() Is Nothing, -1, ShownWeek().Week)
        Dim gaki As Object = cmbGaki.SelectedValue
        ' _LoadFlg keeps ShowHistory and other handlers quiet while the combos are refilled.
        _LoadFlg = True
        cmbGaki.Initialize(G_TC, False, False, False, False, C_TCN.L_TC_PERIOD)
        cmbGaki.SelectedValue = gaki
        ' If the old term no longer exists, the first term is used. Likewise the first week, when
        ' there is one.
        If cmbGaki.SelectedIndex < 0 Then cmbGaki.SelectedIndex = 0
        subSetComboBox()
        cmbWeek.SelectedValue = week
        If cmbWeek.SelectedIndex < 0 AndAlso cmbWeek.Items.Count > 0 Then cmbWeek.SelectedIndex = 0
        SetClassInfo()
        ReadTangen()
        _LoadFlg = False
        ' Redrawing and recomputing happen once, after the flag is cleared.
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

End Class
