Imports ComClass
Imports ComDB
Imports ComShare
Imports ComShare.GL.clsGlobal

''' <summary>
''' 週案の印刷の帳票と Excel のデータ。週案は週ごとの印刷テーブル (Part S: 授業案の行、J: 時数の行)、
''' 時数表はページごとのテーブル (科目名の行、日・月・学期・週の行、計の行)。時数は LIST_JD_SYUUAN_PRINT (分) を
''' 標準1時数の分数で割った値。週は m_strWeekCmbDate (始めと終わりの yyyyMMdd)。
''' </summary>
Partial Public Class F_SyuuanPrint

    Private Shared ReadOnly WEEK_COLUMNS As String() = {"Week", "Part", "Title", "Gakki", "Kumi", "Teacher", "WeekNm", "Kenin1", "Kenin2", "Kenin3", "Kenin4", "Kenin5",
        "MemoTitle", "Memo", "Days", "D0", "D1", "D2", "D3", "D4", "D5", "D6", "Line", "C0", "C1", "C2", "C3", "C4", "C5", "C6",
        "GetuHoliday", "KaHoliday", "SuiHoliday", "MokuHoliday", "KinHoliday", "DoHoliday", "NichiHoliday",
        "Kind", "Subject", "Yotei", "Jissi", "Sa", "MRuikei", "GRuikei", "GZan", "NRuikei", "NZan", "Koma", "PlanFont", "MemoFont"}
    Private Shared ReadOnly YOUBI As String() = {"月", "火", "水", "木", "金", "土", "日"}

#Region "週案"

    Private Shared Function NewWeekTable() As DataTable
        Dim dt As New DataTable
        For Each c As String In WEEK_COLUMNS
            dt.Columns.Add(c, GetType(String))
        Next
        Return dt
    End Function

    Private Sub subSyuuanCreatePrintTable()
        _dtSyuuan = NewWeekTable()
    End Sub

    Private Sub subJisuuCreatePrintTable()
        _dtJisuu = NewWeekTable()
    End Sub

    Private Sub subSyuuanCreatePrintTable2()
        _dtSyuuan2010 = NewWeekTable()
    End Sub

    Private Sub subSyuuanSetPrintData()
        AddLessonRows(_dtSyuuan)
    End Sub

    Private Sub subSyuuanSetPrintData2()
        AddLessonRows(_dtSyuuan2010)
    End Sub

    Private Sub subJisuuSetPrintData(ByVal prmWeekNo As Integer)
        AddHoursRows(_dtJisuu)
    End Sub

    Private Sub subJisuuSetPrintData2(ByVal prmWeekNo As Integer)
        AddHoursRows(_dtSyuuan2010)
    End Sub

    Private Sub subSyuuanSetPrintInfo()
        SetWeekInfo(_dtSyuuan)
    End Sub

    Private Sub subJisuuSetPrintInfo()
        SetWeekInfo(_dtJisuu)
    End Sub

    Private Sub subSyuuanSetPrintInfo2()
        SetWeekInfo(_dtSyuuan2010)
    End Sub

    ''' <summary>印刷する週 (m_strWeekCmbDate)。</summary>
    Private Function PrintWeek() As ComTeacher.TC_PERIOD_WEEK
        Return C_TC_PERIOD_WEEK.LIST.Find(Function(w) w.WeekF & w.WeekT = m_strWeekCmbDate)
    End Function

    ''' <summary>週の行 (Part) の共通の値: 週・学期・週の名前・曜日の見出し・メモ・文字の大きさ (週案とメモ)。</summary>
    Private Function NewWeekRow(ByVal dt As DataTable, ByVal prmPart As String, ByVal prmWeek As ComTeacher.TC_PERIOD_WEEK) As DataRow
        Dim r As DataRow = dt.NewRow()
        r("Week") = prmWeek.WeekF
        r("Part") = prmPart
        r("Gakki") = m_intGakki.ToString() & "学期"
        r("WeekNm") = prmWeek.ToString()
        Dim days As Integer = If(chkDoNichi.Checked, 7, 5)
        r("Days") = days
        Dim monday As Date = clsUtil.StringToDate(prmWeek.Monday, "yyyyMMdd")
        For i As Integer = 0 To days - 1
            r("D" & i.ToString()) = monday.AddDays(i).ToString("M/d") & "(" & YOUBI(i) & ")"
        Next
        r("PlanFont") = cmbPlanSize.Text
        r("MemoFont") = cmbMemoSize.Text
        Dim save As JD_SYUUAN_SAVE = C_JD_SYUUAN_SAVE.FindData(prmWeek.Monday)
        r("Memo") = save.YMemo & If(save.JMemo <> "", vbLf & save.JMemo, "")
        dt.Rows.Add(r)
        Return r
    End Function

    ''' <summary>科目の印刷名 (JD_MODULE の科目連番は 科目連番変換 後の番号)。</summary>
    Private Function SubjectName(ByVal prmSeqNo As Integer) As String
        For Each s As JD_MSUBJECT In C_JD_MSUBJECT.LIST.Concat(C_JD_MSUBJECT.LIST.SelectMany(Function(p) p.SubKamoku))
            If clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg) = prmSeqNo Then Return If(s.PrintSubNm <> "", s.PrintSubNm, s.SubjectNm)
        Next
        Return String.Empty
    End Function

    ''' <summary>時数の行の名前 (印刷名が無ければ科目名、総合計の行は 総合計)。</summary>
    Private Function RowName(ByVal prmRow As JD_SYUUAN_PRINT) As String
        If prmRow.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計 Then Return "総合計"
        Return If(prmRow.SubjectNm <> "", prmRow.SubjectNm, SubjectName(prmRow.SubjectSeqNo))
    End Function

    ''' <summary>予定 (0) か実施 (1) のコマの科目名 (・でつなぐ) と、その下に単元・めあての文。</summary>
    Private Function KomaText(ByVal prmYJ As Integer, ByVal prmDate As String, ByVal prmTime As Integer) As String
        Dim koma As JD_SYUUAN = C_JD_SYUUAN.FindData(prmYJ, prmDate, prmTime)
        Return String.Join("・", koma.Modules.Select(Function(m) SubjectName(m.SubjectSeqNo))) & If(koma.Comment <> "", vbLf & koma.Comment, "")
    End Function

    ''' <summary>
    ''' 授業案の行 (Koma -1 行事、0 朝の時間、1-6 時限、予備時間なら 7 (その週の名前)): 曜日ごとの行事予定か授業 (予定。実施が予定と違えば改行して →実施)。
    ''' 休日は fncSetHoliday (学期の外の日と、予定表の休日)。
    ''' </summary>
    Private Sub AddLessonRows(ByVal dt As DataTable)
        Dim week As ComTeacher.TC_PERIOD_WEEK = PrintWeek()
        Dim plan As ComTeacher.TC_PLANS = C_TC_PLANS.FindData()
        Dim monday As Date = clsUtil.StringToDate(week.Monday, "yyyyMMdd")
        Dim days As Integer = If(chkDoNichi.Checked, 7, 5)
        Dim dates As String() = Enumerable.Range(0, 7).Select(Function(i) monday.AddDays(i).ToString("yyyyMMdd")).ToArray()
        Dim komas As New List(Of Integer)
        If chkEvent.Checked Then komas.Add(-1)
        If chkMorning.Checked Then komas.Add(0)
        komas.AddRange(Enumerable.Range(1, If(chkYobi.Checked, 7, 6)))
        Dim yobi As String = C_JD_SYUUAN_SAVE.FindData(week.Monday).YobiNm
        For Each t As Integer In komas
            Dim r As DataRow = NewWeekRow(dt, "S", week)
            r("Koma") = t
            r("Line") = If(t = -1, plan.GyoujiNm, If(t = 0, plan.AsaKatudouNm, If(t = 7 AndAlso yobi <> "", yobi, t.ToString())))
            For i As Integer = 0 To days - 1
                Dim yotei As String = If(t = -1, C_TC_YOTEI.FindData(dates(i)).Yotei, KomaText(0, dates(i), t))
                Dim jissi As String = If(t = -1, "", KomaText(1, dates(i), t))
                r("C" & i.ToString()) = yotei & If(jissi <> "" AndAlso jissi <> yotei, vbLf & "→" & jissi, "")
            Next
            fncSetHoliday(r, "", dates)
        Next
    End Sub

    Private Function HyojunMinutes() As Integer
        Return C_TC_PRINT_DEFAULT.週案時数表().標準１時数の分数
    End Function

    ''' <summary>分を時数 (標準1時数の分数で割り、小数は2桁まで) にする。</summary>
    Private Function Jisuu(ByVal prmMinutes As Decimal) As String
        Return (prmMinutes / HyojunMinutes()).ToString("0.##")
    End Function

    ''' <summary>
    ''' 時数の行: 見出し (Kind -1) と、教科ごとの週の予定・実施・差、月・学期の累計、学期の残り (か達成率)、年間の累計と残り (か達成率)。
    ''' ＋－表示は残りをマイナスでも出す。
    ''' </summary>
    Private Sub AddHoursRows(ByVal dt As DataTable)
        Dim week As ComTeacher.TC_PERIOD_WEEK = PrintWeek()
        Dim head As DataRow = NewWeekRow(dt, "J", week)
        head("Kind") = "-1"
        Dim titles As String() = {"教科", "週予定", "週実施", "差", "月累計", "学期累計", If(rbtTassei.Checked, "学期達成率", "学期残"), "年間累計", If(rbtTassei.Checked, "年間達成率", "年間残")}
        For i As Integer = 0 To titles.Length - 1
            head(WEEK_COLUMNS(38 + i)) = titles(i)
        Next
        Dim lst As New LIST_JD_SYUUAN_PRINT(C_CL, 1, week.WeekF, week.WeekT, C_TC_PERIOD.LIST(0), m_intGakki, m_intHyojiMode = 0, HyojunMinutes())
        For Each p As JD_SYUUAN_PRINT In lst.LIST
            Dim r As DataRow = NewWeekRow(dt, "J", week)
            r("Kind") = CInt(p.行種別).ToString()
            r("Subject") = RowName(p)
            r("Yotei") = Jisuu(p.SBudget)
            r("Jissi") = Jisuu(p.SResult)
            r("Sa") = Jisuu(p.SResult - p.SBudget)
            r("MRuikei") = Jisuu(p.MRuikei)
            r("GRuikei") = Jisuu(p.GRuikei)
            r("GZan") = If(rbtTassei.Checked, p.GTassei, Jisuu(p.GZansu))
            r("NRuikei") = Jisuu(p.NRuikei)
            r("NZan") = If(rbtTassei.Checked, p.NTassei, Jisuu(p.NZansu))
        Next
    End Sub

    ''' <summary>
    ''' 題・組・先生と、検印の名前 (検印数まで) とメモの題。2枚のときは検印・メモを選んだ用紙 (授業案 S か時数 J) にだけ出す。
    ''' </summary>
    Private Sub SetWeekInfo(ByVal dt As DataTable)
        Dim kenin As String() = {txtKenin1.Text, txtKenin2.Text, txtKenin3.Text, txtKenin4.Text, txtKenin5.Text}
        For Each r As DataRow In dt.Rows
            Dim lesson As Boolean = CStr(r("Part")) = "S"
            Dim one As Boolean = dt Is _dtSyuuan2010
            r("Title") = If(lesson OrElse one, txtSyuuan.Text, txtJisuu.Text)
            r("Kumi") = txtKumi.Text
            r("Teacher") = txtTannin.Text
            Dim keninOn As Boolean = chkKenin.Checked AndAlso (one OrElse If(lesson, chkKeninSyuuan.Checked, chkKeninJisuu.Checked))
            For i As Integer = 0 To 4
                r("Kenin" & (i + 1).ToString()) = If(keninOn AndAlso i < cmbKeninSu.SelectedIndex, If(kenin(i) = "", " ", kenin(i)), "")
            Next
            Dim memoOn As Boolean = chkMemo.Checked AndAlso (one OrElse If(lesson, rbtMemoSyuuan.Checked, rbtMemoJisuu.Checked))
            r("MemoTitle") = If(memoOn, If(txtMemoTitle.Text = "", "メモ", txtMemoTitle.Text), "")
            If Not memoOn Then r("Memo") = ""
        Next
    End Sub

#End Region

#Region "時数表"

    ''' <summary>時数表のテーブル: Week (ページ)、見出し・検印、Kind (H 科目名 / D 明細 / T 計)、N 科目の数、C0・C1 行の見出し、V1-V31 科目ごとの時数。</summary>
    Private Shared Function NewJisuuHyoTable() As DataTable
        Dim dt As New DataTable
        For Each c As String In {"Week", "Title", "Kumi", "Teacher", "Kenin1", "Kenin2", "Kenin3", "Kenin4", "Kenin5", "Kind", "N", "C0", "C1"}
            dt.Columns.Add(c, GetType(String))
        Next
        For i As Integer = 1 To intGRangeSubjectColNum
            dt.Columns.Add("V" & i.ToString(), GetType(String))
        Next
        Return dt
    End Function

    ''' <summary>一行を足す。prmValues が Nothing なら科目名の行 (H)。科目の列は LIST_JD_SYUUAN_PRINT の行の順 (31 まで)。</summary>
    Private Sub AddJisuuHyoLine(ByVal dt As DataTable, ByVal prmPage As String, ByVal prmKind As String, ByVal prmC0 As String, ByVal prmC1 As String,
                                ByVal prmList As LIST_JD_SYUUAN_PRINT, ByVal prmValue As Func(Of JD_SYUUAN_PRINT, Decimal))
        Dim r As DataRow = dt.NewRow()
        r("Week") = prmPage
        r("Kind") = prmKind
        r("C0") = prmC0
        r("C1") = prmC1
        Dim n As Integer = Math.Min(prmList.LIST.Count, intGRangeSubjectColNum)
        r("N") = n
        For i As Integer = 0 To n - 1
            Dim p As JD_SYUUAN_PRINT = prmList.LIST(i)
            r("V" & (i + 1).ToString()) = If(prmValue Is Nothing, RowName(p), Jisuu(prmValue(p)))
        Next
        dt.Rows.Add(r)
    End Sub

    ''' <summary>題・組・先生・検印の名前を全ての行に。</summary>
    Private Sub SetJisuuHyoInfo(ByVal dt As DataTable, ByVal prmTitle As String)
        Dim kenin As String() = {txtKenin1.Text, txtKenin2.Text, txtKenin3.Text, txtKenin4.Text, txtKenin5.Text}
        For Each r As DataRow In dt.Rows
            r("Title") = prmTitle
            r("Kumi") = txtKumi.Text
            r("Teacher") = txtTannin.Text
            For i As Integer = 0 To 4
                r("Kenin" & (i + 1).ToString()) = If(chkKenin.Checked AndAlso i < cmbKeninSu.SelectedIndex, If(kenin(i) = "", " ", kenin(i)), "")
            Next
        Next
    End Sub

    ''' <summary>yyyyMM の月の値 (一覧の Id) から月。</summary>
    Private Shared Function MonthOf(ByVal prmId As Object) As Integer
        Return CInt(prmId) Mod 100
    End Function

    Private Sub subJisuuGetudoCreatePrintTable()
        _dtJisuuGetudo = NewJisuuHyoTable()
    End Sub

    Private Sub subJisuuGetudoInitPrintTable()
        _dtJisuuGetudo.Rows.Clear()
    End Sub

    ''' <summary>月度: その月の日ごとの実施、月の計・標準、年間の累計・標準。</summary>
    Private Sub subJisuuGetudoSetPrintDataDate()
        Dim month As Integer = MonthOf(cmbGetudo.SelectedValue)
        Dim minus As Boolean = m_intHyojiMode = 0
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, 1, month, minus, HyojunMinutes())
        Dim first As Date = clsUtil.StringToDate(CStr(cmbGetudo.SelectedValue) & "01", "yyyyMMdd")
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "H", "日", "曜", total, Nothing)
        For i As Integer = 0 To first.AddMonths(1).AddDays(-1).Day - 1
            Dim d As Date = first.AddDays(i)
            Dim day As New LIST_JD_SYUUAN_PRINT(C_CL, d.ToString("yyyyMMdd"), minus)
            AddJisuuHyoLine(_dtJisuuGetudo, "1", "D", d.ToString("M/d"), YOUBI((CInt(d.DayOfWeek) + 6) Mod 7), day, Function(p) p.SResult)
        Next
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "T", "月計", "", total, Function(p) p.SResult)
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "T", "月の標準", "", total, Function(p) p.MHyojun)
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "T", "年間累計", "", total, Function(p) p.NRuikei)
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "T", "年間標準", "", total, Function(p) p.NHyojun)
    End Sub

    Private Sub subJisuuGetudoSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuGetudo, "時数表（" & cmbGetudo.Text & "）")
    End Sub

    Private Sub subJisuuTukibetuCreatePrintTable()
        _dtJisuuTukibetu = NewJisuuHyoTable()
    End Sub

    Private Sub subJisuuTukibetuInitPrintTable()
        _dtJisuuTukibetu.Rows.Clear()
    End Sub

    ''' <summary>月別・学期別: 4月から3月の月ごとの実施、学期ごとの実施、年間の実施と標準。</summary>
    Private Sub subJisuuTukibetuSetPrintData()
        Dim minus As Boolean = m_intHyojiMode = 0
        Dim tcn As New ComTeacher.TCN(DBGlobal.G_DB, G_TeacherId) With {.L_TC_PERIOD = C_TC_PERIOD}
        Dim year As New LIST_JD_SYUUAN_PRINT(tcn, C_CL, 1, 9, minus, HyojunMinutes())
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "H", "", "", year, Nothing)
        For Each m As Integer In {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            AddJisuuHyoLine(_dtJisuuTukibetu, "1", "D", m.ToString() & "月", "", New LIST_JD_SYUUAN_PRINT(C_CL, 1, m, minus, HyojunMinutes()), Function(p) p.SResult)
        Next
        For g As Integer = 1 To If(C_TC_PERIOD.LIST(0).Gakisei = 1, 3, 2)
            AddJisuuHyoLine(_dtJisuuTukibetu, "1", "D", g.ToString() & "学期", "", New LIST_JD_SYUUAN_PRINT(tcn, C_CL, 1, g, minus, HyojunMinutes()), Function(p) p.SResult)
        Next
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "T", "年間", "", year, Function(p) p.SResult)
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "T", "年間標準", "", year, Function(p) p.NHyojun)
    End Sub

    Private Sub subJisuuTukibetuSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuTukibetu, "時数表（月別・学期別）")
    End Sub

    Private Sub subJisuuTukisiteiCreatePrintTable()
        _dtJisuuTukisitei = NewJisuuHyoTable()
    End Sub

    Private Sub subJisuuTukisiteiInitPrintTable()
        _dtJisuuTukisitei.Rows.Clear()
    End Sub

    ''' <summary>月指定: From から To の月ごとの実施、その計・標準・残り、年間の累計・残り。</summary>
    Private Sub subJisuuTukisiteiSetPrintData()
        Dim minus As Boolean = m_intHyojiMode = 0
        Dim f As Integer = MonthOf(cmbSiteiFrom.SelectedValue)
        Dim t As Integer = MonthOf(cmbSiteiTo.SelectedValue)
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, 1, f, t, minus, HyojunMinutes())
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "H", "", "", total, Nothing)
        For i As Integer = cmbSiteiFrom.SelectedIndex To cmbSiteiTo.SelectedIndex
            Dim m As Integer = MonthOf(CType(cmbSiteiFrom.Items(i), DataRowView)("Id"))
            AddJisuuHyoLine(_dtJisuuTukisitei, "1", "D", m.ToString() & "月", "", New LIST_JD_SYUUAN_PRINT(C_CL, 1, m, minus, HyojunMinutes()), Function(p) p.SResult)
        Next
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "T", "計", "", total, Function(p) p.SResult)
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "T", "標準", "", total, Function(p) p.MHyojun)
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "T", "残", "", total, Function(p) p.MZansu)
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "T", "年間累計", "", total, Function(p) p.NRuikei)
        AddJisuuHyoLine(_dtJisuuTukisitei, "1", "T", "年間残", "", total, Function(p) p.NZansu)
    End Sub

    Private Sub subJisuuTukisiteiSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuTukisitei, "時数表（" & cmbSiteiFrom.Text & "～" & cmbSiteiTo.Text & "）")
    End Sub

    Private Sub subJisuuSyuusiteiCreatePrintTable()
        _dtJisuuSyuusitei = NewJisuuHyoTable()
    End Sub

    Private Sub subJisuuSyuusiteiInitPrintTable()
        _dtJisuuSyuusitei.Rows.Clear()
    End Sub

    ''' <summary>週指定: 表示中の週か From-To の週ごとの予定と実施、その計。</summary>
    Private Sub subJisuuSyuusiteiSetPrintData()
        Dim minus As Boolean = m_intHyojiMode = 0
        Dim weeks As New List(Of ComTeacher.TC_PERIOD_WEEK)
        If rbtDispWeek.Checked Then
            weeks.Add(C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", ""))
        Else
            For i As Integer = cmbWeekFrom.SelectedIndex To cmbWeekTo.SelectedIndex
                weeks.Add(C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(i), DataRowView)("Id")), "", "", "", ""))
            Next
        End If
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, weeks.First(), weeks.Last(), minus, HyojunMinutes())
        AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "H", "", "", total, Nothing)
        For Each w As ComTeacher.TC_PERIOD_WEEK In weeks
            Dim lst As New LIST_JD_SYUUAN_PRINT(C_CL, w, minus, HyojunMinutes())
            AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "D", "第" & w.Week.ToString() & "週", "予定", lst, Function(p) p.SBudget)
            AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "D", clsUtil.StringToDate(w.WeekF, "yyyyMMdd").ToString("M/d") & "～", "実施", lst, Function(p) p.SResult)
        Next
        AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "T", "計", "予定", total, Function(p) p.SBudget)
        AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "T", "", "実施", total, Function(p) p.SResult)
    End Sub

    Private Sub subJisuuSyuusiteiSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuSyuusitei, "時数表（週指定）")
    End Sub

#End Region

End Class
