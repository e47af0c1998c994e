Imports ComDB
Imports ComShare.GL.clsGlobal

''' <summary>
''' 週案の印刷の画面の初期化、画面の操作、保存する選択 (M_PRINT_DEFAULT: Title R_Syuuan に週案の選択と出力した表、
''' 時数表の Title ごとに S01 用紙・S02 向き・S03/S04 月)。
''' </summary>
Partial Public Class F_SyuuanPrint

    ''' <summary>
    ''' 一覧を作り、保存した選択と計画 (検印・メモ・担任名) を読み込み、選んだ表に合わせて画面を整える。
    ''' 表示中の週は呼び出し側が m_intWeekNo に入れておく。
    ''' </summary>
    Private Sub subInit()
        ' 科目の無い学年は、週案の作成が出す標準の教科を科目として数える (保存はしない)
        CLS_Syuuan.KamokuDefaultSetting(Me, Nothing, C_CL, False, False, False)
        ' The plan supplies the teacher name, the seals and the memo title below.
        Dim plan As ComTeacher.TC_PLANS = C_TC_PLANS.FindData()
        ' Settei adds an empty row for this teacher when none is stored, so the reads below fall
        ' back to their defaults.
        Dim s As ComTeacher.TC_PRINT_DEFAULT = Settei(strPrintTitleSyuuan)

        ' Kept so choosing the displayed week again restores this week after the From list was
        ' changed.
        m_intWeekNoKeep = m_intWeekNo
        Dim week As ComTeacher.TC_PERIOD_WEEK = C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", "")
        m_intGakki = week.Gaki
        ' The first six characters of the week start, e.g. "20240408" gives "202404", used as
        ' 202404 for the month combos.
        m_strMonth = week.WeekF.Substring(0, 6)

        subSetLayoutComboBox(cmbPaperLayout)
        For Each c As ComControl.ComClassicComboBox In {cmbPaperLayoutJisuuGetudo, cmbPaperLayoutJisuuTukibetu, cmbPaperLayoutJisuuTukisitei, cmbPaperLayoutJisuuSyuusitei}
            subSetLayoutComboBox(c)
        Next
        ' Without a stored value the font lists start at 8.
        subSetFontComboBox(cmbPlanSize, s.GetIntValue("S05", 8))
        subSetFontComboBox(cmbMemoSize, s.GetIntValue("S06", 8))
        subSetGetudoComboBox(cmbGetudo)
        subSetSiteiComboBox(cmbSiteiFrom, True)
        subSetSiteiComboBox(cmbSiteiTo, False)
        ' Both month lists start at the current month; stored choices override them further down.
        cmbGetudo.SelectedValue = CInt(m_strMonth)
        cmbSiteiTo.SelectedValue = CInt(m_strMonth)
        subSetFromComboBox(m_intWeekNoKeep)
        subSetToComboBox()
        ' Filled only once with 0 to 5, so the list index equals the number of seals.
        If cmbKeninSu.Items.Count = 0 Then cmbKeninSu.Items.AddRange({"0", "1", "2", "3", "4", "5"})

        ' An empty plan name falls back to the teacher's own name.
        txtTannin.Text = If(plan.TeacherNm <> "", plan.TeacherNm, DBGlobal.G_TC.D_TC_INFO.TeacherNm)
        txtKumi.Text = C_CL.D_CL_INFO.PrintKumi
        ' A negative count is clamped to 0.
        cmbKeninSu.SelectedIndex = Math.Max(0, plan.Kenin)
        txtKenin1.Text = plan.Kenin1
        txtKenin2.Text = plan.Kenin2
        txtKenin3.Text = plan.Kenin3
        txtKenin4.Text = plan.Kenin4
        txtKenin5.Text = plan.Kenin5
        txtMemoTitle.Text = plan.Memo

        ' s.S(i) holds key S(i + 1): S01 report kind, S02 sheets, S03 size, S04 layout, S05 and
        ' S06 font settings, S07 to S18 check boxes stored as 1 or 0, and S(18) and S(19) (S19,
        ' S20) the sheet names read below.
        rbtPrintTwo.Checked = s.GetIntValue("S02", 0) = PrintNum.Two
        rbtPrintOne.Checked = Not rbtPrintTwo.Checked
        ' Event, morning, memo and the syuuan seal default to checked.
        chkEvent.Checked = s.GetIntValue("S07", 1) = 1
        chkMorning.Checked = s.GetIntValue("S08", 1) = 1
        chkYobi.Checked = s.GetIntValue("S09", 0) = 1
        chkDoNichi.Checked = s.GetIntValue("S10", 0) = 1
        chkMemo.Checked = s.GetIntValue("S11", 1) = 1
        rbtMemoJisuu.Checked = s.GetIntValue("S12", 0) = 1
        rbtMemoSyuuan.Checked = Not rbtMemoJisuu.Checked
        chkKenin.Checked = s.GetIntValue("S13", 0) = 1
        chkKeninSyuuan.Checked = s.GetIntValue("S14", 1) = 1
        chkKeninJisuu.Checked = s.GetIntValue("S15", 0) = 1
        chkCheckModify.Checked = s.GetIntValue("S16", 0) = 1
        rbtHyoujun.Checked = s.GetIntValue("S17", 0) = 1
        rbtPlusMinus.Checked = Not rbtHyoujun.Checked
        rbtTassei.Checked = s.GetIntValue("S18", 0) = 1
        rbtZanJisuu.Checked = Not rbtTassei.Checked
        ' An empty stored name falls back to 週案 and 時数.
        txtSyuuan.Text = If(s.S(18) = "", "週案", s.S(18))
        txtJisuu.Text = If(s.S(19) = "", "時数", s.S(19))

        ' Each hours table has its own record: S01 paper (A4 or B4, default A4) and S02 layout
        ' (default Yoko).
        For Each t As String In {strPrintTitleJisuuGetudo, strPrintTitleJisuuTukibetu, strPrintTitleJisuuTukisitei, strPrintTitleJisuuSyuusitei}
            Dim j As ComTeacher.TC_PRINT_DEFAULT = Settei(t)
            Dim lists As Object() = JisuuPaperLists(t)
            SetPaperSizeList(CType(lists(0), ComControl.ComClassicComboBox), PaperSize.A4, PaperSize.B4)
            CType(lists(0), ComControl.ComClassicComboBox).SelectedValue = j.GetIntValue("S01", PaperSize.A4)
            CType(lists(1), ComControl.ComClassicComboBox).SelectedValue = j.GetIntValue("S02", PaperLayout.Yoko)
        Next
        ' The layout is set before the size list is built and the size after it, because
        ' subSetPaperSyuuan replaces the list and resets its selection.
        cmbPaperLayout.SelectedValue = s.GetIntValue("S04", PaperLayout.Tate)
        subSetPaperSyuuan()
        cmbPaperSizeSyuuan.SelectedValue = s.GetIntValue("S03", PaperSize.A4)
        ' S(2) is key S03; an empty value means no month was saved, so the current month stays.
        If Settei(strPrintTitleJisuuGetudo).S(2) <> "" Then cmbGetudo.SelectedValue = Settei(strPrintTitleJisuuGetudo).GetIntValue("S03", 0)
        If Settei(strPrintTitleJisuuTukisitei).S(2) <> "" Then
            cmbSiteiFrom.SelectedValue = Settei(strPrintTitleJisuuTukisitei).GetIntValue("S03", 0)
            cmbSiteiTo.SelectedValue = Settei(strPrintTitleJisuuTukisitei).GetIntValue("S04", 0)
        End If

        ' The displayed week is selected on every open.
        rbtDispWeek.Checked = True
        ' An unknown stored kind opens on the syuuan.
        Select Case CType(s.GetIntValue("S01", ReportKbn.Syuuan), ReportKbn)
            Case ReportKbn.Jisuugetudo : rbtJisuuGetudo.Checked = True
            Case ReportKbn.JisuuTukibetu : rbtJisuuTukibetu.Checked = True
            Case ReportKbn.JisuuTukisitei : rbtJisuuSitei.Checked = True
            Case ReportKbn.JisuuSyuusitei : rbtJisuuSyuuSitei.Checked = True
            Case Else : rbtSyuuan.Checked = True
        End Select
        ' The handlers are called directly once so the enabled and visible states match the loaded
        ' values whether or not their events fired during loading.
        rbtReport_CheckedChanged(Nothing, EventArgs.Empty)
        rbtWeek_CheckedChanged(Nothing, EventArgs.Empty)
        chkKenin_CheckedChanged(Nothing, EventArgs.Empty)
        cmbKeninSu_SelectedValueChanged(Nothing, EventArgs.Empty)
        chkMemo_CheckedChanged(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>画面 prmTitle の保存した選択 (無ければこの先生の空の行を作って一覧に入れる)。</summary>
    Private Function Settei(ByVal prmTitle As String) As ComTeacher.TC_PRINT_DEFAULT
        Dim p As ComTeacher.TC_PRINT_DEFAULT = C_TC_PRINT_DEFAULT.FindData(prmTitle)
        ' An empty TeacherId marks a record that was not found; it takes Z_TeacherId in 全校 mode,
        ' otherwise G_TeacherId, and SetData puts it in the list so later calls find the same
        ' record.
        If p.TeacherId = "" Then
            p.TeacherId = If(_SyuuanMode = F_Syuuan.起動モード.全校, Z_TeacherId, G_TeacherId)
            C_TC_PRINT_DEFAULT.SetData(p)
        End If
        Return p
    End Function

    ''' <summary>時数表 prmTitle の用紙の一覧・向きの一覧・向きの表示。</summary>
    Private Function JisuuPaperLists(ByVal prmTitle As String) As Object()
        Select Case prmTitle
            ' Index 0 is the size list, 1 the layout list and 2 the layout label; the week-range
            ' table has no label, so callers check for Nothing.
            Case strPrintTitleJisuuGetudo : Return {cmbPaperSizeJisuuGetudo, cmbPaperLayoutJisuuGetudo, lblPaperLayoutJisuuGetudo}
            Case strPrintTitleJisuuTukibetu : Return {cmbPaperSizeJisuuTukibetu, cmbPaperLayoutJisuuTukibetu, lblPaperLayoutJisuuTukibetu}
            Case strPrintTitleJisuuTukisitei : Return {cmbPaperSizeJisuuTukisitei, cmbPaperLayoutJisuuTukisitei, lblPaperLayoutJisuuTukisitei}
            Case Else : Return {cmbPaperSizeJisuuSyuusitei, cmbPaperLayoutJisuuSyuusitei, Nothing}
        End Select
    End Function

    ''' <summary>用紙の一覧を prmSizes にする (今の用紙が一覧に無ければ先頭)。</summary>
    Private Sub SetPaperSizeList(ByVal cmb As ComControl.ComClassicComboBox, ByVal ParamArray prmSizes As PaperSize())
        ' The current choice is kept only if the new list still holds it: B5 selected and a list
        ' of A4 only gives A4, at index 0.
        Dim now As Object = cmb.SelectedValue
        Dim dt As New DataTable
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("Nm", GetType(String))
        For Each p As PaperSize In prmSizes
            ' Id is the enum value and Nm its name.
            dt.Rows.Add(p, p.ToString())
        Next
        cmb.CreateList(dt)
        cmb.ValueMember = "Id"
        cmb.DisplayMember = "Nm"
        If now IsNot Nothing AndAlso prmSizes.Contains(CType(now, PaperSize)) Then cmb.SelectedValue = now Else cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 週案の用紙: 1枚なら向きを選べ、タテは A4、ヨコは A4・B4・B5。2枚はタテだけで A4・B5。
    ''' 1枚・A4・タテで科目が20を超えると lblSubjectOver を出す (OK は印刷しない)。
    ''' </summary>
    Private Sub subSetPaperSyuuan()
        Dim one As Boolean = rbtPrintOne.Checked
        cmbPaperLayout.Visible = one
        ' Two sheets show a fixed タテ label instead of the layout list.
        lblPaperLayoutSyuuan.Visible = Not one
        lblPaperLayoutSyuuan.Text = "タテ"
        If Not one Then
            SetPaperSizeList(cmbPaperSizeSyuuan, PaperSize.A4, PaperSize.B5)
        ElseIf CInt(cmbPaperLayout.SelectedValue) = PaperLayout.Tate Then
            SetPaperSizeList(cmbPaperSizeSyuuan, PaperSize.A4)
        Else
            SetPaperSizeList(cmbPaperSizeSyuuan, PaperSize.A4, PaperSize.B4, PaperSize.B5)
        End If
        SetSubjectOver()
    End Sub

    Private Sub SetSubjectOver()
        ' Each subject counts once plus its sub-subjects: 18 subjects with 3 sub-subjects give 21,
        ' which shows the label.
        Dim subjects As Integer = C_JD_MSUBJECT.LIST.Sum(Function(x) 1 + x.SubKamoku.Count)
        lblSubjectOver.Visible = rbtSyuuan.Checked AndAlso rbtPrintOne.Checked AndAlso CInt(cmbPaperLayout.SelectedValue) = PaperLayout.Tate AndAlso
                                 CInt(cmbPaperSizeSyuuan.SelectedValue) = PaperSize.A4 AndAlso subjects > 20
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>選んだ表 (m_intReportKbn) の入力だけを使えるようにし、その表の用紙の一覧だけを出す。</summary>
    Private Sub rbtReport_CheckedChanged(sender As Object, e As EventArgs) Handles rbtSyuuan.CheckedChanged, rbtJisuuGetudo.CheckedChanged,
            rbtJisuuTukibetu.CheckedChanged, rbtJisuuSitei.CheckedChanged, rbtJisuuSyuuSitei.CheckedChanged
        ' Syuuan is the fallback when no hours table is checked.
        If rbtJisuuGetudo.Checked Then
            m_intReportKbn = ReportKbn.Jisuugetudo
        ElseIf rbtJisuuTukibetu.Checked Then
            m_intReportKbn = ReportKbn.JisuuTukibetu
        ElseIf rbtJisuuSitei.Checked Then
            m_intReportKbn = ReportKbn.JisuuTukisitei
        ElseIf rbtJisuuSyuuSitei.Checked Then
            m_intReportKbn = ReportKbn.JisuuSyuusitei
        Else
            m_intReportKbn = ReportKbn.Syuuan
        End If
        Dim syuuan As Boolean = m_intReportKbn = ReportKbn.Syuuan
        ' GroupBox2 serves both the syuuan and the week-range table.
        GroupBox2.Enabled = syuuan OrElse m_intReportKbn = ReportKbn.JisuuSyuusitei
        cmbGetudo.Enabled = m_intReportKbn = ReportKbn.Jisuugetudo
        cmbSiteiFrom.Enabled = m_intReportKbn = ReportKbn.JisuuTukisitei
        cmbSiteiTo.Enabled = cmbSiteiFrom.Enabled
        pnlSyuuan.Enabled = syuuan
        gbxFontSize.Enabled = syuuan
        rbtPrintOne.Enabled = syuuan
        rbtPrintTwo.Enabled = syuuan
        cmbPaperSizeSyuuan.Visible = syuuan
        cmbPaperLayout.Visible = syuuan AndAlso rbtPrintOne.Checked
        lblPaperLayoutSyuuan.Visible = syuuan AndAlso rbtPrintTwo.Checked
        For Each t As String In {strPrintTitleJisuuGetudo, strPrintTitleJisuuTukibetu, strPrintTitleJisuuTukisitei, strPrintTitleJisuuSyuusitei}
            ' Only the selected table's size and layout lists are shown; the labels are hidden
            ' here in every case.
            Dim shown As Boolean = (t = strPrintTitleJisuuGetudo AndAlso m_intReportKbn = ReportKbn.Jisuugetudo) OrElse
                                   (t = strPrintTitleJisuuTukibetu AndAlso m_intReportKbn = ReportKbn.JisuuTukibetu) OrElse
                                   (t = strPrintTitleJisuuTukisitei AndAlso m_intReportKbn = ReportKbn.JisuuTukisitei) OrElse
                                   (t = strPrintTitleJisuuSyuusitei AndAlso m_intReportKbn = ReportKbn.JisuuSyuusitei)
            For Each c As Control In JisuuPaperLists(t)
                If c IsNot Nothing Then c.Visible = shown AndAlso Not TypeOf c Is Label
            Next
        Next
        ' Rebuilds the syuuan size list and the over-limit label for the new choice.
        subSetPaperSyuuan()
    End Sub

    ''' <summary>表示中の週か、From-To の週の範囲か。</summary>
    Private Sub rbtWeek_CheckedChanged(sender As Object, e As EventArgs) Handles rbtDispWeek.CheckedChanged, rbtAssignWeek.CheckedChanged
        ' In range mode the From list starts at its own current week; otherwise it goes back to
        ' the kept week.
        subSetFromComboBox(If(rbtAssignWeek.Checked, CInt(cmbWeekFrom.SelectedValue), m_intWeekNoKeep))
        subSetToComboBox()
        cmbWeekFrom.Enabled = rbtAssignWeek.Checked
        cmbWeekTo.Enabled = rbtAssignWeek.Checked
    End Sub

    ''' <summary>1枚か2枚か (m_intPrintNum)。2枚のときだけメモと検印を置く用紙を選べる。</summary>
    Private Sub rbtPrintOne_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPrintOne.CheckedChanged
        ' _LoadFlg skips the rebuild during loading, where subInit calls subSetPaperSyuuan itself.
        m_intPrintNum = If(rbtPrintOne.Checked, PrintNum.One, PrintNum.Two)
        ' Memo and seal placement need two sheets and their check box; chkKenin and chkMemo apply
        ' the same rule, so the state matches whichever changes last.
        gbxMemo.Enabled = rbtPrintTwo.Checked AndAlso chkMemo.Checked
        gbxKenin.Enabled = rbtPrintTwo.Checked AndAlso chkKenin.Checked
        If Not _LoadFlg Then subSetPaperSyuuan()
    End Sub

    Private Sub cmbPaperLayout_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaperLayout.SelectedIndexChanged
        If Not _LoadFlg Then subSetPaperSyuuan()
    End Sub

    Private Sub cmbPaperSizeSyuuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaperSizeSyuuan.SelectedIndexChanged
        If Not _LoadFlg Then SetSubjectOver()
    End Sub

    ''' <summary>時数表の用紙は A4・B4 をタテ・ヨコどちらでも。向きの表示を一覧に合わせる。</summary>
    Private Sub cmbPaperLayoutJisuu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPaperLayoutJisuuGetudo.SelectedIndexChanged,
            cmbPaperLayoutJisuuSyuusitei.SelectedIndexChanged, cmbPaperLayoutJisuuTukibetu.SelectedIndexChanged, cmbPaperLayoutJisuuTukisitei.SelectedIndexChanged
        ' The week-range table is left out because it has no label.
        For Each t As String In {strPrintTitleJisuuGetudo, strPrintTitleJisuuTukibetu, strPrintTitleJisuuTukisitei}
            Dim lists As Object() = JisuuPaperLists(t)
            ' The label shows the layout list's displayed text.
            If lists(1) Is sender Then CType(lists(2), Label).Text = CType(sender, ComControl.ComClassicComboBox).Text
        Next
    End Sub

    Private Sub chkKenin_CheckedChanged(sender As Object, e As EventArgs) Handles chkKenin.CheckedChanged
        m_blnKenin = chkKenin.Checked
        GroupBox3.Enabled = chkKenin.Checked
        gbxKenin.Enabled = chkKenin.Checked AndAlso rbtPrintTwo.Checked
    End Sub

    ''' <summary>検印の数 (一覧の位置) だけ名前の欄を使えるようにする。</summary>
    Private Sub cmbKeninSu_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbKeninSu.SelectedValueChanged
        Dim boxes As Control()() = {New Control() {txtKenin1, lblKenin1, lblKenin1Arrow}, New Control() {txtKenin2, lblKenin2, lblKenin2Arrow},
                                    New Control() {txtKenin3, lblKenin3, lblKenin3Arrow}, New Control() {txtKenin4, lblKenin4, lblKenin4Arrow},
                                    New Control() {txtKenin5, lblKenin5, lblKenin5Arrow}}
        For i As Integer = 0 To 4
            For Each c As Control In boxes(i)
                ' Index k enables the first k rows: index 2 enables seals 1 and 2, and no
                ' selection (-1) disables all.
                c.Enabled = i < cmbKeninSu.SelectedIndex
            Next
        Next
    End Sub

    Private Sub chkMemo_CheckedChanged(sender As Object, e As EventArgs) Handles chkMemo.CheckedChanged
        txtMemoTitle.Enabled = chkMemo.Checked
        cmbMemoSize.Enabled = chkMemo.Checked
        gbxMemo.Enabled = chkMemo.Checked AndAlso rbtPrintTwo.Checked
    End Sub

    ''' <summary>時数表 prmTitle の用紙と向きを保存する (OK のトランザクションの中で)。</summary>
    Private Sub subSetPlanSJisuuHyoSet(ByVal prmTitle As String)
        Dim lists As Object() = JisuuPaperLists(prmTitle)
        Dim p As ComTeacher.TC_PRINT_DEFAULT = Settei(prmTitle)
        ' S01 and S02 are the keys subInit reads back for this table.
        p.SetIntValue("S01", CInt(CType(lists(0), ComControl.ComClassicComboBox).SelectedValue))
        p.SetIntValue("S02", CInt(CType(lists(1), ComControl.ComClassicComboBox).SelectedValue))
        p.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
    End Sub

    ''' <summary>週案の選択を保存する。</summary>
    Private Sub subUpdSetteiSyuuan()
        Dim s As ComTeacher.TC_PRINT_DEFAULT = Settei(strPrintTitleSyuuan)
        ' values(i) goes to S(i), key S(i + 1); -CInt(True) is 1 because CInt(True) is -1 in
        ' Visual Basic. Font sizes are stored by list index.
        Dim values As Integer() = {m_intReportKbn, If(rbtPrintOne.Checked, PrintNum.One, PrintNum.Two), CInt(cmbPaperSizeSyuuan.SelectedValue),
                                   CInt(cmbPaperLayout.SelectedValue), cmbPlanSize.SelectedIndex, cmbMemoSize.SelectedIndex,
                                   -CInt(chkEvent.Checked), -CInt(chkMorning.Checked), -CInt(chkYobi.Checked), -CInt(chkDoNichi.Checked),
                                   -CInt(chkMemo.Checked), -CInt(rbtMemoJisuu.Checked), -CInt(chkKenin.Checked), -CInt(chkKeninSyuuan.Checked),
                                   -CInt(chkKeninJisuu.Checked), -CInt(chkCheckModify.Checked), -CInt(rbtHyoujun.Checked), -CInt(rbtTassei.Checked)}
        For i As Integer = 0 To values.Length - 1
            s.S(i) = values(i).ToString()
        Next
        ' S(18) and S(19) hold the sheet names read back in subInit.
        s.S(18) = txtSyuuan.Text
        s.S(19) = txtJisuu.Text
        s.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
    End Sub

    ''' <summary>時数表 prmTitle の月の選択と、出力した表・検印など週案と共通の選択を保存する。</summary>
    Private Sub subUpdSetteiJisuuHyo(ByVal prmTitle As String)
        Dim p As ComTeacher.TC_PRINT_DEFAULT = Settei(prmTitle)
        ' S(2) and S(3) are the keys S03 and S04 read back for the month lists.
        If prmTitle = strPrintTitleJisuuGetudo Then p.S(2) = CStr(cmbGetudo.SelectedValue)
        If prmTitle = strPrintTitleJisuuTukisitei Then
            p.S(2) = CStr(cmbSiteiFrom.SelectedValue)
            p.S(3) = CStr(cmbSiteiTo.SelectedValue)
        End If
        p.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
        ' The syuuan record is saved too, so its S01 records this table as the last report kind
        ' and the next open selects it.
        subUpdSetteiSyuuan()
    End Sub

    ''' <summary>週案の用紙 (m_intPrintNum, m_intPaperSize, m_intPaperLayout; 2枚はタテ)。</summary>
    Private Sub subSetPrintParamSyuuan()
        m_intPrintNum = If(rbtPrintOne.Checked, PrintNum.One, PrintNum.Two)
        m_intPaperSize = CType(cmbPaperSizeSyuuan.SelectedValue, PaperSize)
        ' Two sheets print portrait in every case.
        m_intPaperLayout = If(rbtPrintOne.Checked, CType(cmbPaperLayout.SelectedValue, PaperLayout), PaperLayout.Tate)
        m_blnKenin = chkKenin.Checked
    End Sub

    ''' <summary>
    ''' For the hours tables the chosen size and layout lists give both values.
    ''' </summary>
    Private Sub subSetPrintParamJisuuHyo(ByVal cmbSize As ComControl.ComClassicComboBox, ByVal cmbLayout As ComControl.ComClassicComboBox)
        m_intPaperSize = CType(cmbSize.SelectedValue, PaperSize)
        m_intPaperLayout = CType(cmbLayout.SelectedValue, PaperLayout)
        m_blnKenin = chkKenin.Checked
    End Sub

    ''' <summary>週の始めと終わり (yyyyMMdd を二つ並べた16桁)。保存した日付はもう yyyyMMdd なので、そのまま返す。</summary>
    Private Function fncUpgradeDate(ByVal prmDate As String) As String
        ' The value comes back unchanged.
        Return prmDate
    End Function

End Class
