Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

''' <summary>
''' 週案の作成の、ProcInit が呼ぶ初期化と、週・学期・予定/実施・児童の切替、コマの入力、休日、行の表示、保存。
''' コマの内容は入力のたびに C_CL (と G_TC の行事予定、C_TCN の行の設定) に書き、メニューに戻るでまとめて保存する。
''' </summary>
Partial Public Class F_Syuuan
    Inherits PRJ_Syuuan.F_SyuuanMain

    ''' <summary>GetDay の番号 (0:日 … 6:土) の曜日の名前 (コントロール名の一部)</summary>
    Private Shared ReadOnly DayStems As String() = {"Niti", "Getu", "Ka", "Sui", "Moku", "Kin", "Do"}

    ''' <summary>児童ごとの週案 (児童ID、学級全体は空)。児童を切り替えても入力を保つ。</summary>
    Private ReadOnly _CLs As New Dictionary(Of String, ComClass.CL)

    ''' <summary>行事・朝の行を隠す前の、コマと行の名前の縦の位置</summary>
    Private _RowTop As Dictionary(Of Control, Integer)

#Region "初期化"
    ''' <summary>
    ''' _LoadFlg stays True through ProcInit and ReadTangen, so the selection-change handlers return
    ''' early while the combos are filled. The sizes are saved only after setup because
    ''' subFormSizeChg and subFormSizeChgEnd do nothing while DefFormWidth is still 0.
    ''' </summary>
    Private Sub F_Syuuan_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        _LoadFlg = True
        ' 学期は、開く日 (ExecDate) の週の学期
        Dim ymd As String = _ExecDate.ToString("yyyyMMdd")
        ' The opening day is passed as both ends of the range. A result whose Week is -1 counts as
        ' no matching week, and cmbGaki then keeps its current term.
        Dim week As ComTeacher.TC_PERIOD_WEEK = C_TCN.L_TC_PERIOD_WEEK.FindData(-1, -1, "", "", ymd, ymd)
        If week.Week > -1 Then cmbGaki.SelectedValue = week.Gaki
        G_Gaki = CInt(cmbGaki.SelectedValue)
        ProcInit()
        ReadTangen()
        _LoadFlg = False
        ' 初期サイズを退避
        DefFormWidth = Me.Width
        DefFormHeight = Me.Height
        DefHsbDateMax = hsbDate.Maximum
        DefVsbTimeMax = vsbTime.Maximum
        subFormSizeChg()
    End Sub

    ''' <summary>学期 (G_Gaki) の週を cmbWeek に並べる。SelectedValue は週の番号。</summary>
    Private Sub subSetComboBox()
        ' ValueMember is set before DataSource so that SelectedValue gives the week number, which
        ' cmbClass_SelectedIndexChanged saves and restores. Callers set _LoadFlg around this call
        ' so that rebinding does not redraw the week.
        cmbWeek.ValueMember = "Week"
        cmbWeek.DataSource = C_TCN.L_TC_PERIOD_WEEK.LIST.FindAll(Function(w) w.Gaki = G_Gaki)
    End Sub

    ''' <summary>週の一覧は 第n週 M/d～M/d と出す。</summary>
    Private Sub cmbWeek_Format(sender As Object, e As ListControlConvertEventArgs) Handles cmbWeek.Format
        ' The shown text is just the week item's own ToString.
        e.Value = e.ListItem.ToString()
    End Sub

    ''' <summary>コマの科目のコンボに、学年 (G_Nen) の科目を並べる (先頭は空)。</summary>
    Private Sub SetClassInfo()
        ' The leading blank entry lets a combo be emptied; cmb_Validated drops blank texts. The
        ' names come from FindListByNen(-1), the same list subChgWeek searches when it turns
        ' stored SubjectSeqNo values back into names.
        Dim names As Object() = {""}.Concat(C_CL.L_JD_MSUBJECT.FindListByNen(-1).Select(Function(s) s.SubjectNm)).ToArray()
        ' Each slot combo in PnlSyuuan gets the same name list. Items are cleared first, so
        ' calling this again does not duplicate entries.
        For Each cmb As ComControl.ComClassicComboBox2 In PnlSyuuan.Controls.OfType(Of ComControl.ComClassicComboBox2)()
            cmb.Items.Clear()
            cmb.Items.AddRange(names)
        Next
    End Sub

    ''' <summary>学級が決まった後: 全校では選んだ学級の週案を読み、その週を表示する。</summary>
    Private Sub ProcSubInit()
        ' In 全校 mode a fresh CL is loaded for the teacher and class that
        ' cmbClass_SelectedIndexChanged has just set, and every text box becomes read-only. In
        ' other modes the current C_CL is kept.
        If _SyuuanMode = 起動モード.全校 Then
            C_CL = New ComClass.CL
            C_CL.LoadData(G_TeacherId, G_ClassId, Me.MenuNo)
            For Each c As ComControl.ComEdit In PnlSyuuan.Controls.OfType(Of ComControl.ComEdit)()
                c.ReadOnly = True
            Next
        End If
        ' Storing C_CL under the current child key lets cmbJido return to this same object, and
        ' lets OnCloseButton save it.
        _CLs(G_JidoId) = C_CL
        subChgWeek(True, True)
    End Sub

    ''' <summary>次の画面 (時数の表示) の時数を計算し直す。</summary>
    Private Sub subF_SyuuanJisuSet()
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

    ''' <summary>時数の表示 (F_SyuuanJisu) が開いていれば、今の学級・週・予定/実施で科目を並べ直して計算し直す。</summary>
    Private Sub ChgF_SyuuanJisu(ByVal prmKbn As SJisuExecKbn)
        ' Does nothing when the hours form is closed or disposed; otherwise it hands that form the
        ' current objects and the shown week before it rebuilds and recalculates.
        If F_SyuuanJisu Is Nothing OrElse F_SyuuanJisu.IsDisposed Then Return
        F_SyuuanJisu.P_CL = C_CL
        F_SyuuanJisu.P_TCN = C_TCN
        F_SyuuanJisu.P_WEEK = ShownWeek()
        F_SyuuanJisu.P_YJ = _YJKbn
        F_SyuuanJisu.SetKamoku()
        F_SyuuanJisu.Calculate()
    End Sub
#End Region

#Region "週の表示"
    ''' <summary>
    ''' 選んだ週を表示する。prmDate: 曜日の日付、休日、見出しの色。prmData: 予定/実施 (_YJKbn) のコマ、行事、メモ、7行目の名前。
    ''' </summary>
    Private Sub subChgWeek(ByVal prmDate As Boolean, ByVal prmData As Boolean)
        ' With no selected week (for example an empty week list) nothing is drawn.
        Dim week As ComTeacher.TC_PERIOD_WEEK = TryCast(cmbWeek.SelectedItem, ComTeacher.TC_PERIOD_WEEK)
        If week Is Nothing Then Return
        ' The caller's flag is restored at the end, not forced to False. While the flag is True,
        ' setting the holiday check boxes does not write back through chkDay_CheckedChanged.
        Dim load As Boolean = _LoadFlg
        _LoadFlg = True
        Dim monday As Date = ComShare.clsUtil.StringToDate(week.Monday, "yyyyMMdd")
        Dim subjects As List(Of ComClass.JD_MSUBJECT) = C_CL.L_JD_MSUBJECT.FindListByNen(-1)
        For i As Integer = 0 To 6
            Dim stem As String = DayStems(i)
            ' DayStems starts at Sunday but the columns run Monday to Sunday: i=1 (Getu) gives
            ' offset 0, i=6 (Do) gives 5, and i=0 (Niti) gives 6, the Sunday after the Monday.
            Dim d As Date = monday.AddDays((i + 6) Mod 7)
            Dim ymd As String = d.ToString("yyyyMMdd")
            If prmDate Then
                ' Every stem needs an lbl…DB, an lbl… and a chk… control in PnlDate, because the
                ' first element of each Find result is used directly.
                PnlDate.Controls.Find("lbl" & stem & "DB", True)(0).Text = d.ToString("yyyy/MM/dd")
                PnlDate.Controls.Find("lbl" & stem, True)(0).Text = d.ToString("M月d日(ddd)")
                PnlDate.Controls.Find("lbl" & stem, True)(0).Parent.BackColor = If(_YJKbn = YJKbn.Yotei, HBkColorYotei, HBkColorJisseki)
                ' A day counts as a holiday only when its KyujitsuFlg is exactly 1.
                DirectCast(PnlDate.Controls.Find("chk" & stem, True)(0), CheckBox).Checked = G_TC.L_TC_YOTEI.FindData(ymd).KyujitsuFlg = 1
            End If
            If prmData Then
                ' The event row is read from G_TC, not from C_CL, so it is the same for every
                ' child.
                PnlSyuuan.Controls("txt" & stem & "E").Text = G_TC.L_TC_YOTEI.FindData(ymd).Yotei
                ' Period 0 is the morning row (suffix M) and periods 1–7 are T1–T7. For example,
                ' Monday period 3 uses txtGetuT3 and cmbGetuT3_1 to cmbGetuT3_3.
                For t As Integer = 0 To 7
                    Dim syu As ComClass.JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(_YJKbn, ymd, t)
                    Dim row As String = stem & If(t = 0, "M", "T" & t)
                    PnlSyuuan.Controls("txt" & row).Text = syu.Comment
                    For k As Integer = 1 To 3
                        ' Only the first three modules are shown. A module whose SubjectSeqNo is
                        ' not in the list shows as blank.
                        Dim subj As ComClass.JD_MSUBJECT = If(k <= syu.Modules.Count, subjects.Find(Function(s) s.SubjectSeqNo = syu.Modules(k - 1).SubjectSeqNo), Nothing)
                        PnlSyuuan.Controls("cmb" & row & "_" & k).Text = If(subj Is Nothing, "", subj.SubjectNm)
                    Next
                Next
            End If
            ' This runs even when prmDate is False. The yyyyMMdd strings compare in date order, so
            ' days outside WeekF..WeekT are disabled.
            SetDayColor(i, week.WeekF <= ymd AndAlso ymd <= week.WeekT)
        Next
        If prmData Then
            ' The memo row is keyed by the Monday of the shown week, GetDay(1). One row holds both
            ' the plan memo and the result memo, and the row-7 name is shared by both.
            Dim save As ComClass.JD_SYUUAN_SAVE = C_CL.L_JD_SYUUAN_SAVE.FindData(GetDay(1))
            txtMemo.Text = If(_YJKbn = YJKbn.Yotei, save.YMemo, save.JMemo)
            txtYobi.Text = save.YobiNm
        End If
        _LoadFlg = load
    End Sub

    ''' <summary>曜日 prmDay の列: 学期の外の日は使えなくし、休日は色を変えて入力できなくする。</summary>
    Private Sub SetDayColor(ByVal prmDay As Integer, ByVal prmInTerm As Boolean)
        ' This reads the check box, so the holiday state must already be on the date header before
        ' this is called.
        Dim holiday As Boolean = DirectCast(PnlDate.Controls.Find("chk" & DayStems(prmDay), True)(0), CheckBox).Checked
        For Each c As Control In PnlSyuuan.Controls
            ' The pattern covers the event row (E), the morning row (M) and the period rows (T) of
            ' one day. No stem followed by T, M or E is a prefix of another, so Ka does not match
            ' Kin.
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(txt|cmb)" & DayStems(prmDay) & "[TME]") Then
                ' In 全校 mode only the ComEdit boxes stay enabled; they are read-only there, so
                ' their text can still be selected and copied while the combos are locked.
                c.Enabled = prmInTerm AndAlso Not holiday AndAlso (_SyuuanMode <> 起動モード.全校 OrElse TypeOf c Is ComControl.ComEdit)
                ' The colour depends only on the holiday flag, not on whether the day is inside
                ' the term.
                c.BackColor = If(holiday, HBkColorHold, Color.White)
            End If
        Next
    End Sub

    Private Sub cmbWeek_SelectedValueChanged(sender As Object, e As EventArgs)
        If _LoadFlg Then Return
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

    ''' <summary>
    ''' The week list is rebuilt under _LoadFlg, so binding does not redraw halfway. The week is
    ''' then drawn once, explicitly. All of this happens synchronously, which btnBeforeWeek_Click
    ''' depends on.
    ''' </summary>
    Private Sub cmbGaki_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _LoadFlg Then Return
        G_Gaki = CInt(cmbGaki.SelectedValue)
        _LoadFlg = True
        subSetComboBox()
        ReadTangen()
        _LoadFlg = False
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

    ''' <summary>単元・めあての右クリックメニューの元 (fncGetTangen) を、データファイルを開いて読み直す。</summary>
    Private Sub ReadTangen()
        ' The connection is opened only for fncGetTangen and is closed in Finally, even if the
        ' read throws.
        G_DB.Connect()
        Try
            fncGetTangen()
        Finally
            G_DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>前の週。学期の最初の週なら前の学期の最後の週。</summary>
    Private Sub btnBeforeWeek_Click(sender As Object, e As EventArgs) Handles btnBeforeWeek.Click
        ' Validate runs the focused field's Validated handler while the old week is still
        ' selected, because those handlers find the slot date through GetDay for the shown week.
        Me.Validate()
        If cmbWeek.SelectedIndex > 0 Then
            cmbWeek.SelectedIndex -= 1
        ElseIf cmbGaki.SelectedIndex > 0 Then
            cmbGaki.SelectedIndex -= 1
            cmbWeek.SelectedIndex = cmbWeek.Items.Count - 1
        End If
    End Sub

    ''' <summary>次の週。学期の最後の週なら次の学期の最初の週。</summary>
    Private Sub btnNextWeek_Click(sender As Object, e As EventArgs) Handles btnNextWeek.Click
        Me.Validate()
        If cmbWeek.SelectedIndex < cmbWeek.Items.Count - 1 Then
            cmbWeek.SelectedIndex += 1
        ElseIf cmbGaki.SelectedIndex < cmbGaki.Items.Count - 1 Then
            cmbGaki.SelectedIndex += 1
        End If
    End Sub

    ''' <summary>予定 (_YJKbn 0) と実施 (1) の切替。実施では 予定の貼付 を出す。</summary>
    Private Sub rdbPlan_CheckedChanged(sender As Object, e As EventArgs) Handles rdbPlan.CheckedChanged, rdbResult.CheckedChanged
        ' Both radio buttons share this handler. The event from the button being unchecked is
        ' ignored, so each switch redraws only once.
        If _LoadFlg OrElse Not DirectCast(sender, RadioButton).Checked Then Return
        _YJKbn = If(rdbResult.Checked, YJKbn.Jisseki, YJKbn.Yotei)
        btnPlanPaste.Visible = rdbResult.Checked AndAlso _SyuuanMode <> 起動モード.全校
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.colDispChg)
    End Sub

    ''' <summary>児童の切替 (児童ごとの週案)。児童の週案は初めて選んだときに読む。</summary>
    Private Sub cmbJido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJido.SelectedIndexChanged
        ' GetJidoId gives an empty id for the whole class, which hides btnLoadClass.
        If _LoadFlg Then Return
        G_JidoId = GetJidoId()
        btnLoadClass.Visible = (_SyuuanMode <> 起動モード.全校) And (Not String.IsNullOrEmpty(G_JidoId))
        ' A child's data is loaded from the database only the first time that child is chosen.
        ' Later choices reuse the cached CL, so unsaved input survives switching.
        If Not _CLs.ContainsKey(G_JidoId) Then
            G_DB.Connect()
            Try
                _CLs(G_JidoId) = New ComClass.CL
                _CLs(G_JidoId).LoadData(G_TeacherId, G_ClassId, Me.MenuNo)
            Finally
                G_DB.DisConnect(True)
            End Try
        End If
        C_CL = _CLs(G_JidoId)
        subChgWeek(True, True)
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub

    ''' <summary>全校: 学級を選ぶと、その学級の先生の週案を読んで表示する。</summary>
    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        ' Only 全校 mode reacts. The selected item must be a TC_CLASS, or DirectCast throws.
        If _LoadFlg OrElse _SyuuanMode <> 起動モード.全校 Then Return
        Dim cls As ComTeacher.TC_CLASS = DirectCast(cmbClass.SelectedItem, ComTeacher.TC_CLASS)
        G_TeacherId = cls.TeacherId
        G_ClassId = cls.ClassId
        G_Nen = cls.Nen
        G_DB.Connect()
        Try
            ' G_TC and C_TCN are rebuilt for the chosen class's teacher, so holidays, event rows
            ' and row settings come from that teacher.
            G_TC = New ComTeacher.TC(G_DB, G_SY, G_TeacherId)
            C_TCN = New ComTeacher.TCN(Me.MenuNo, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, True)
            C_TC_PLANS = C_TCN.L_TC_PLANS
            _LoadFlg = True
            ' The week number is kept across the rebuild, so the new class opens on the same week
            ' where the list allows it.
            Dim wk As Object = cmbWeek.SelectedValue
            subSetComboBox()
            cmbWeek.SelectedValue = wk
            ' ProcSubInit draws the week itself; subChgWeek restores the True flag it finds, and
            ' the flag is cleared on the next line.
            ProcSubInit()
            _LoadFlg = False
        Finally
            G_DB.DisConnect(True)
        End Try
        ChgF_SyuuanJisu(SJisuExecKbn.All)
    End Sub
#End Region

#Region "コマの入力"
    ''' <summary>コマの入力欄かコンボの名前から、日付 (yyyyMMdd) と時限 (0:朝 1-7、行事は -1)。</summary>
    Private Function SlotOf(ByVal prmName As String, ByRef prmDate As String) As Integer
        ' Group 2 is the day stem, group 3 the row code and group 4 the single period digit. For
        ' "cmbKaT3_2": Ka is index 2, so GetDay(2), and the period is 3. "txtSuiE" gives -1 and
        ' "txtMokuM" gives 0.
        Dim m = System.Text.RegularExpressions.Regex.Match(prmName, "^(txt|cmb)(Niti|Getu|Ka|Sui|Moku|Kin|Do)(E|M|T(\d))")
        prmDate = GetDay(Array.IndexOf(DayStems, m.Groups(2).Value))
        Return If(m.Groups(3).Value = "E", -1, If(m.Groups(3).Value = "M", 0, CInt(m.Groups(4).Value)))
    End Function

    ''' <summary>予定/実施 (_YJKbn) の日付 prmDate・時限 prmTime のコマ。無ければ作って C_CL に入れる。</summary>
    Private Function GetSlot(ByVal prmDate As String, ByVal prmTime As Integer) As ComClass.JD_SYUUAN
        ' A record with an empty TeacherId is taken to mean no slot exists. A new one is built
        ' with the current teacher, class, child, year, plan/result kind, date and period, and is
        ' registered with SetData so that later edits reach C_CL.
        Dim syu As ComClass.JD_SYUUAN = C_CL.L_JD_SYUUAN.FindData(_YJKbn, prmDate, prmTime)
        If String.IsNullOrEmpty(syu.TeacherId) Then
            syu = New ComClass.JD_SYUUAN With {.TeacherId = G_TeacherId, .ClassId = G_ClassId, .JidoId = GetJidoId(), .Nendo = G_Nendo,
                                               .datDate = prmDate, .intTime = prmTime, .YojitsuKbn = _YJKbn}
            C_CL.L_JD_SYUUAN.SetData(syu)
        End If
        Return syu
    End Function

    ''' <summary>日付 prmDate の行事予定。無ければ作って G_TC に入れる。</summary>
    Private Function GetYotei(ByVal prmDate As String) As ComTeacher.TC_YOTEI
        ' This follows the same empty-TeacherId test as GetSlot. New records get AddFlg 1.
        Dim y As ComTeacher.TC_YOTEI = G_TC.L_TC_YOTEI.FindData(prmDate)
        If String.IsNullOrEmpty(y.TeacherId) Then
            y = New ComTeacher.TC_YOTEI With {.TeacherId = G_TeacherId, .ClassId = G_ClassId, .Nendo = G_Nendo, .datDate = prmDate, .AddFlg = 1}
            G_TC.L_TC_YOTEI.SetData(y)
        End If
        ' ModFlg is set on every call, for existing records too, because every caller writes to
        ' the returned record.
        y.ModFlg = 1
        Return y
    End Function

    ''' <summary>週のメモの行 (その週の月曜日の保存情報)。無ければ作って C_CL に入れる。</summary>
    Private Function GetSave() As ComClass.JD_SYUUAN_SAVE
        Dim save As ComClass.JD_SYUUAN_SAVE = C_CL.L_JD_SYUUAN_SAVE.FindData(GetDay(1))
        If String.IsNullOrEmpty(save.TeacherId) Then
            ' YojitsuKbn is 0 because a single row per Monday carries both YMemo and JMemo.
            save = New ComClass.JD_SYUUAN_SAVE With {.TeacherId = G_TeacherId, .ClassId = G_ClassId, .JidoId = GetJidoId(), .Nendo = G_Nendo,
                                                     .Monday = GetDay(1), .YojitsuKbn = 0}
            C_CL.L_JD_SYUUAN_SAVE.SetData(save)
        End If
        Return save
    End Function

    ''' <summary>行事・朝の時間の行とメモの名前と表示の設定 (先生の設定が無ければ作る)。</summary>
    Private Function GetPlans() As ComTeacher.TC_PLANS
        ' Only the first entry is ever used. If the list is empty, one is created for the current
        ' teacher.
        If C_TC_PLANS.LIST.Count = 0 Then C_TC_PLANS.LIST.Add(New ComTeacher.TC_PLANS With {.TeacherId = G_TeacherId})
        Return C_TC_PLANS.LIST(0)
    End Function

    ''' <summary>右クリック: 単元・めあての入ったメニュー (と クリア) を出す。</summary>
    Private Sub txt_MouseDown(sender As Object, e As MouseEventArgs)
        ' Only the right button opens the menu. The clicked box becomes the target of the cut,
        ' copy, paste and clear items.
        If e.Button <> MouseButtons.Right Then Return
        txtSyuuan = DirectCast(sender, ComControl.ComEdit)
        txtSyuuan.Focus()
        subContextMakeMenu(txtSyuuan)
        ' Inserting at index 3 needs subContextMakeMenu to have built at least three items.
        cms.Items.Insert(3, tsmClear)
        cms.Show(txtSyuuan, e.Location)
    End Sub

    ''' <summary>入力欄に入ると、切り取り・コピー・貼り付け・クリアの相手にする。</summary>
    Private Sub cmbtxt_GotFocus(sender As Object, e As EventArgs) Handles txtYobi.GotFocus
        If TypeOf sender Is ComControl.ComEdit Then txtSyuuan = DirectCast(sender, ComControl.ComEdit)
    End Sub

    ''' <summary>行事の行: その日の行事予定。</summary>
    Private Sub txtE_Validated(sender As Object, e As EventArgs)
        ' Nothing is written in 全校 mode. The name gives the date, and GetYotei marks the record as
        ' modified.
        If _SyuuanMode = 起動モード.全校 Then Return
        Dim ymd As String = Nothing
        SlotOf(DirectCast(sender, Control).Name, ymd)
        GetYotei(ymd).Yotei = DirectCast(sender, Control).Text
    End Sub

    ''' <summary>朝と時限の欄: コマの単元・めあて等の文。</summary>
    Private Sub txt_Validated(sender As Object, e As EventArgs)
        If _SyuuanMode = 起動モード.全校 Then Return
        Dim ymd As String = Nothing
        Dim t As Integer = SlotOf(DirectCast(sender, Control).Name, ymd)
        ' The slot is created on first edit, so a field that is never touched adds no record.
        GetSlot(ymd, t).Comment = DirectCast(sender, Control).Text
    End Sub

    ''' <summary>コマの科目: 三つのコンボの科目を、その週の時限の分数 (無ければ標準1時数の分数) を科目の数で分けてコマに持つ。</summary>
    Private Sub cmb_Validated(sender As Object, e As EventArgs)
        If _SyuuanMode = 起動モード.全校 Then Return
        Dim ymd As String = Nothing
        Dim name As String = DirectCast(sender, Control).Name
        Dim t As Integer = SlotOf(name, ymd)
        ' The last character of the name is swapped for 1–3 to reach the sibling combos:
        ' "cmbKaT3_2" gives cmbKaT3_1 to cmbKaT3_3. Blank combos are skipped.
        Dim subjects As List(Of ComClass.JD_MSUBJECT) = Enumerable.Range(1, 3).Select(Function(k) PnlSyuuan.Controls(name.Remove(name.Length - 1) & k).Text).
            Where(Function(s) s <> "").Select(Function(s) C_CL.L_JD_MSUBJECT.FindData2(s)).ToList()
        Dim koma As ComClass.JD_SYUUAN_KOMA = C_CL.L_JD_SYUUAN_KOMA.FindData(GetDay(1), _YJKbn, t)
        ' For example, 45 minutes with two subjects gives 22.5 each; Decimal keeps the fraction.
        ' With no subjects, Select runs over an empty list, so the division is never evaluated and
        ' the slot is left with no modules.
        Dim minutes As Decimal = If(koma Is Nothing, G_TC.L_TC_PRINT_DEFAULT.週案時数表().標準１時数の分数, koma.Minutes)
        Dim syu As ComClass.JD_SYUUAN = GetSlot(ymd, t)
        syu.Modules.Clear()
        syu.Modules.AddRange(subjects.Select(Function(s) New ComClass.JD_MODULE With {.SubjectCd = s.SubjectCd, .SubjectSeqNo = s.SubjectSeqNo, .Minutes = minutes / subjects.Count}))
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    Private Sub tsmCat_Click(sender As Object, e As EventArgs) Handles tsmCat.Click
        ' Cut, paste and clear skip read-only boxes (全校 mode); copy is always allowed.
        If txtSyuuan IsNot Nothing AndAlso Not txtSyuuan.ReadOnly Then txtSyuuan.Cut()
    End Sub

    Private Sub tsmCopy_Click(sender As Object, e As EventArgs) Handles tsmCopy.Click
        If txtSyuuan IsNot Nothing Then txtSyuuan.Copy()
    End Sub

    Private Sub tsmPaste_Click(sender As Object, e As EventArgs) Handles tsmPaste.Click
        If txtSyuuan IsNot Nothing AndAlso Not txtSyuuan.ReadOnly Then txtSyuuan.Paste()
    End Sub

    Private Sub tsmClear_Click(sender As Object, e As EventArgs) Handles tsmClear.Click
        If txtSyuuan IsNot Nothing AndAlso Not txtSyuuan.ReadOnly Then txtSyuuan.Text = String.Empty
    End Sub
#End Region

#Region "休日、行の表示と名前、メモ"
    ''' <summary>曜日の見出しのチェック: その日を休日にする (行事予定の KyujitsuFlg)。</summary>
    Private Sub chkDay_CheckedChanged(sender As Object, e As EventArgs) Handles chkNiti.CheckedChanged, chkGetu.CheckedChanged, chkKa.CheckedChanged,
            chkSui.CheckedChanged, chkMoku.CheckedChanged, chkKin.CheckedChanged, chkDo.CheckedChanged
        If _LoadFlg Then Return
        ' Removing "chk" from the name gives the stem: "chkMoku" becomes Moku, index 4, Thursday.
        Dim i As Integer = Array.IndexOf(DayStems, DirectCast(sender, Control).Name.Substring(3))
        Dim ymd As String = GetDay(i)
        GetYotei(ymd).KyujitsuFlg = If(DirectCast(sender, CheckBox).Checked, 1, 0)
        Dim week As ComTeacher.TC_PERIOD_WEEK = DirectCast(cmbWeek.SelectedItem, ComTeacher.TC_PERIOD_WEEK)
        ' Only the changed day's column is recoloured and re-enabled.
        SetDayColor(i, week.WeekF <= ymd AndAlso ymd <= week.WeekT)
        ChgF_SyuuanJisu(SJisuExecKbn.CalcOnly)
    End Sub

    Private Sub chkEvent_CheckedChanged(sender As Object, e As EventArgs) Handles chkEvent.CheckedChanged, chkMorning.CheckedChanged
        If _LoadFlg Then Return
        ' Both flags are written whichever box changed, so the stored settings always match both
        ' check boxes.
        GetPlans().GyoujiFlg = If(chkEvent.Checked, 1, 0)
        GetPlans().AsaKatudouFlg = If(chkMorning.Checked, 1, 0)
        subEventMoningVisible(chkEvent.Checked, chkMorning.Checked)
    End Sub

    Private Sub txtEvent_Validated(sender As Object, e As EventArgs) Handles txtEvent.Validated
        ' Unlike the slot handlers, these name handlers run in 全校 mode too, but OnCloseButton
        ' saves nothing in that mode.
        GetPlans().GyoujiNm = txtEvent.Text
        lblEvent.Text = txtEvent.Text
    End Sub

    Private Sub txtMorning_Validated(sender As Object, e As EventArgs) Handles txtMorning.Validated
        GetPlans().AsaKatudouNm = txtMorning.Text
        lblMorning.Text = txtMorning.Text
    End Sub

    ''' <summary>週のメモ: 予定は YMemo、実施は JMemo。</summary>
    Private Sub txtMemo_Validated(sender As Object, e As EventArgs) Handles txtMemo.Validated
        If _SyuuanMode = 起動モード.全校 Then Return
        ' The memo box is written to the field that matches the current plan/result mode.
        If _YJKbn = YJKbn.Yotei Then GetSave().YMemo = txtMemo.Text Else GetSave().JMemo = txtMemo.Text
    End Sub

    ''' <summary>7行目の名前 (週ごと)。</summary>
    Private Sub txtYobi_Validated(sender As Object, e As EventArgs) Handles txtYobi.Validated
        If _SyuuanMode = 起動モード.全校 Then Return
        GetSave().YobiNm = txtYobi.Text
    End Sub

    ''' <summary>行事の行と朝の時間の行を出す/隠す。隠した行の分、下の行を詰める。</summary>
    Private Sub subEventMoningVisible(ByVal prmEvent As Boolean, ByVal prmMorning As Boolean)
        ' The tops are captured once, on the first call, and every later call works from these
        ' original positions, so repeated hiding and showing never adds up.
        If _RowTop Is Nothing Then
            _RowTop = PnlSyuuan.Controls.Cast(Of Control).Concat(pnlTime.Controls.Cast(Of Control)).ToDictionary(Function(c) c, Function(c) c.Top)
        End If
        ' The row heights are the gaps between the label tops. For example, with lblEvent at 0,
        ' lblMorning at 30 and lbl1 at 60, hiding the event row lifts every lower row by 30, and
        ' hiding both rows lifts the period rows by 60.
        Dim eventH As Integer = _RowTop(lblMorning) - _RowTop(lblEvent)
        Dim morningH As Integer = _RowTop(lbl1) - _RowTop(lblMorning)
        For Each kv In _RowTop
            Dim c As Control = kv.Key
            ' "txt*E" matches only the per-day event boxes; txtEvent, txtMemo and txtYobi end in
            ' other letters.
            If c Is lblEvent OrElse c.Name Like "txt*E" Then
                c.Visible = prmEvent
            ElseIf c Is lblMorning OrElse c.Name Like "txt*M" OrElse c.Name Like "cmb*M_#" Then
                c.Visible = prmMorning
                c.Top = kv.Value - If(prmEvent, 0, eventH)
            ElseIf kv.Value >= _RowTop(lbl1) - 1 Then
                c.Top = kv.Value - If(prmEvent, 0, eventH) - If(prmMorning, 0, morningH)
            End If
        Next
        ' The panel height follows the moved memo box, and then the scrollbar ranges are
        ' recalculated.
        PnlSyuuan.Height = txtMemo.Bottom + 1
        subFormSizeChg()
    End Sub
#End Region

#Region "スクロールと大きさ"
    Private Sub vsbTime_ValueChanged(sender As Object, e As EventArgs)
        ' The body panel follows both bars, and the time column follows only the vertical bar, so
        ' the headers stay lined up.
        panScroll.AutoScrollPosition = New Point(hsbDate.Value, vsbTime.Value)
        pnlTime.AutoScrollPosition = New Point(0, vsbTime.Value)
    End Sub

    Private Sub hsbDate_ValueChanged(sender As Object, e As EventArgs)
        panScroll.AutoScrollPosition = New Point(hsbDate.Value, vsbTime.Value)
        PnlDate.AutoScrollPosition = New Point(hsbDate.Value, 0)
    End Sub

    ''' <summary>スクロールバーの幅を、週案の大きさと見えている大きさに合わせる。大きさが変わり終わるころ (Timer1) にもう一度。</summary>
    Private Sub subFormSizeChg()
        ' This returns until F_Syuuan_Shown has recorded the initial size.
        If DefFormWidth = 0 Then Return
        vsbTime.Maximum = PnlSyuuan.Height
        ' LargeChange is at least 1 and no larger than the content, so the bar never gets a zero
        ' or oversized thumb.
        vsbTime.LargeChange = Math.Max(1, Math.Min(PnlSyuuan.Height, vsbTime.Height))
        hsbDate.Maximum = PnlSyuuan.Width
        hsbDate.LargeChange = Math.Max(1, Math.Min(PnlSyuuan.Width, hsbDate.Width))
        ' Timer1 is started only when timerStartFlg is not already set, so repeated size changes
        ' do not restart it.
        If Not timerStartFlg Then
            timerStartFlg = True
            Timer1.Start()
        End If
    End Sub

    ''' <summary>スクロールの位置を、新しい幅の中に収めて当て直す。</summary>
    Private Sub subFormSizeChgEnd()
        If DefFormWidth = 0 Then Return
        ' The highest value reachable by the user is Maximum − LargeChange + 1. For example,
        ' Maximum 800 with LargeChange 300 clamps the value to 501.
        vsbTime.Value = Math.Min(vsbTime.Value, Math.Max(0, vsbTime.Maximum - vsbTime.LargeChange + 1))
        hsbDate.Value = Math.Min(hsbDate.Value, Math.Max(0, hsbDate.Maximum - hsbDate.LargeChange + 1))
        ' Calling the handlers directly applies the clamped positions to the panels even when the
        ' values did not change.
        vsbTime_ValueChanged(vsbTime, EventArgs.Empty)
        hsbDate_ValueChanged(hsbDate, EventArgs.Empty)
    End Sub
#End Region

#Region "保存"
    ''' <summary>
    ''' メニューに戻る: 行の設定、行事予定と休日、週のメモ、週案 (開いた児童の分すべて) を一つのトランザクションで保存する。全校は読むだけ。
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        ' Validate writes the focused field into its record before anything is saved.
        Me.Validate()
        If _SyuuanMode = 起動モード.全校 Then Return True
        G_DB.Connect()
        Try
            G_DB.BeginTransaction()
            ' The teacher id is reassigned because the settings entry may have been created before
            ' G_TeacherId was final.
            GetPlans().TeacherId = G_TeacherId
            C_TC_PLANS.insertUpdateM_PLANS(GetPlans())
            G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
            G_TC.L_TC_YOTEI.updateM_YOTEI()
            ' Every cached CL is saved, including the whole-class one and every child chosen
            ' during the session.
            For Each cl As ComClass.CL In _CLs.Values
                For Each save As ComClass.JD_SYUUAN_SAVE In cl.L_JD_SYUUAN_SAVE.LIST
                    cl.L_JD_SYUUAN_SAVE.insertUpdateM_SYUUAN_SAVE(save)
                Next
                cl.L_JD_SYUUAN.Save()
            Next
            G_DB.Commit()
        Catch
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        Return True
    End Function
#End Region

End Class
