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

    ''' <summary>
    ''' Column order matters: AddHoursRows writes its nine heading texts by position from index 38
    ''' ("Subject") through 46 ("NZan"), so inserting or moving a column before NZan shifts those
    ''' headings onto the wrong fields.
    ''' </summary>
    Private Shared ReadOnly WEEK_COLUMNS As String() = {"Week", "Part", "Title", "Gakki", "Kumi", "Teacher", "WeekNm", "Kenin1", "Kenin2", "Kenin3", "Kenin4", "Kenin5",
        "MemoTitle", "Memo", "Days", "D0", "D1", "D2", "D3", "D4", "D5", "D6", "Line", "C0", "C1", "C2", "C3", "C4", "C5", "C6",
        "GetuHoliday", "KaHoliday", "SuiHoliday", "MokuHoliday", "KinHoliday", "DoHoliday", "NichiHoliday",
        "Kind", "Subject", "Yotei", "Jissi", "Sa", "MRuikei", "GRuikei", "GZan", "NRuikei", "NZan", "Koma", "PlanFont", "MemoFont"}
    ''' <summary>
    ''' Monday-first weekday labels, indexed by day offset from Monday; the daily hours table maps
    ''' .NET DayOfWeek into this order with (DayOfWeek + 6) Mod 7, so Sunday (0) gives 6 and Monday
    ''' (1) gives 0.
    ''' </summary>
    Private Shared ReadOnly YOUBI As String() = {"月", "火", "水", "木", "金", "土", "日"}

#Region "週案"

    ''' <summary>
    ''' The lesson, hours and combined weekly tables all share this all-string schema, so any of
    ''' them can feed the same report fields; rows of one table are told apart by Part ("S" or "J").
    ''' </summary>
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

    ''' <summary>
    ''' _dtSyuuan2010 is filled by both AddLessonRows and AddHoursRows, so it holds S and J rows
    ''' together; SetWeekInfo recognises it by reference to show the title, stamps and memo on every
    ''' row.
    ''' </summary>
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
        ' The combo value is the concatenation of WeekF and WeekT (two yyyyMMdd strings, 16
        ' characters), so the week is matched on both ends at once.
        Return C_TC_PERIOD_WEEK.LIST.Find(Function(w) w.WeekF & w.WeekT = m_strWeekCmbDate)
    End Function

    ''' <summary>週の行 (Part) の共通の値: 週・学期・週の名前・曜日の見出し・メモ・文字の大きさ (週案とメモ)。</summary>
    Private Function NewWeekRow(ByVal dt As DataTable, ByVal prmPart As String, ByVal prmWeek As ComTeacher.TC_PERIOD_WEEK) As DataRow
        ' Fields every weekly row needs. The row is added to dt before it is returned, so the
        ' caller's later assignments land on a row already in the table.
        Dim r As DataRow = dt.NewRow()
        r("Week") = prmWeek.WeekF
        r("Part") = prmPart
        r("Gakki") = m_intGakki.ToString() & "学期"
        r("WeekNm") = prmWeek.ToString()
        ' With Saturday and Sunday off only D0-D4 are filled; D5 and D6 stay DBNull in that row.
        Dim days As Integer = If(chkDoNichi.Checked, 7, 5)
        r("Days") = days
        Dim monday As Date = clsUtil.StringToDate(prmWeek.Monday, "yyyyMMdd")
        For i As Integer = 0 To days - 1
            r("D" & i.ToString()) = monday.AddDays(i).ToString("M/d") & "(" & YOUBI(i) & ")"
        Next
        r("PlanFont") = cmbPlanSize.Text
        r("MemoFont") = cmbMemoSize.Text
        Dim save As JD_SYUUAN_SAVE = C_JD_SYUUAN_SAVE.FindData(prmWeek.Monday)
        ' The two memo texts are joined with a line feed only when the second is non-empty, so a
        ' lone YMemo gets no trailing newline.
        r("Memo") = save.YMemo & If(save.JMemo <> "", vbLf & save.JMemo, "")
        dt.Rows.Add(r)
        Return r
    End Function

    ''' <summary>科目の印刷名 (JD_MODULE の科目連番は 科目連番変換 後の番号)。</summary>
    Private Function SubjectName(ByVal prmSeqNo As Integer) As String
        ' Top-level subjects are searched before their SubKamoku children (one level deep), and
        ' the first whose converted sequence number matches wins; no match yields an empty name,
        ' and every call rescans the lists.
        For Each s As JD_MSUBJECT In C_JD_MSUBJECT.LIST.Concat(C_JD_MSUBJECT.LIST.SelectMany(Function(p) p.SubKamoku))
            If clsUtil.科目連番変換(s.SubjectCd, s.SubjectSeqNo, s.BaseFlg) = prmSeqNo Then Return If(s.PrintSubNm <> "", s.PrintSubNm, s.SubjectNm)
        Next
        Return String.Empty
    End Function

    ''' <summary>時数の行の名前 (印刷名が無ければ科目名、総合計の行は 総合計)。</summary>
    Private Function RowName(ByVal prmRow As JD_SYUUAN_PRINT) As String
        ' A total row never looks up a subject; other rows prefer the name already stored on the
        ' print row and fall back to the converted sequence lookup.
        If prmRow.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計 Then Return "総合計"
        Return If(prmRow.SubjectNm <> "", prmRow.SubjectNm, SubjectName(prmRow.SubjectSeqNo))
    End Function

    ''' <summary>予定 (0) か実施 (1) のコマの科目名 (・でつなぐ) と、その下に単元・めあての文。</summary>
    Private Function KomaText(ByVal prmYJ As Integer, ByVal prmDate As String, ByVal prmTime As Integer) As String
        Dim koma As JD_SYUUAN = C_JD_SYUUAN.FindData(prmYJ, prmDate, prmTime)
        ' Subjects of one period are joined with "・", e.g. two modules give "国語・算数", and the
        ' comment goes on a second line only when present.
        Return String.Join("・", koma.Modules.Select(Function(m) SubjectName(m.SubjectSeqNo))) & If(koma.Comment <> "", vbLf & koma.Comment, "")
    End Function

    ''' <summary>
    ''' 授業案の行 (Koma -1 行事、0 朝の時間、1-6 時限、予備時間なら 7 (その週の名前)): 曜日ごとの行事予定か授業 (予定。実施が予定と違えば改行して →実施)。
    ''' 休日は fncSetHoliday (学期の外の日と、予定表の休日)。
    ''' </summary>
    Private Sub AddLessonRows(ByVal dt As DataTable)
        Dim week As ComTeacher.TC_PERIOD_WEEK = PrintWeek()
        Dim plan As ComTeacher.TC_PLANS = C_TC_PLANS.FindData()
        ' Seven dates are always built, even for a five-day sheet, because fncSetHoliday receives
        ' the whole array; only the first days entries get lesson text.
        Dim monday As Date = clsUtil.StringToDate(week.Monday, "yyyyMMdd")
        Dim days As Integer = If(chkDoNichi.Checked, 7, 5)
        Dim dates As String() = Enumerable.Range(0, 7).Select(Function(i) monday.AddDays(i).ToString("yyyyMMdd")).ToArray()
        Dim komas As New List(Of Integer)
        ' Row order on the sheet follows this list: event row, morning row, then periods 1-6, plus
        ' period 7 when the spare period option is on.
        If chkEvent.Checked Then komas.Add(-1)
        If chkMorning.Checked Then komas.Add(0)
        komas.AddRange(Enumerable.Range(1, If(chkYobi.Checked, 7, 6)))
        Dim yobi As String = C_JD_SYUUAN_SAVE.FindData(week.Monday).YobiNm
        For Each t As Integer In komas
            Dim r As DataRow = NewWeekRow(dt, "S", week)
            r("Koma") = t
            ' Label per row: -1 uses the plan's event name, 0 the morning activity name, 7 the
            ' week's spare-period name when one is saved (else "7"), and any other period its
            ' number.
            r("Line") = If(t = -1, plan.GyoujiNm, If(t = 0, plan.AsaKatudouNm, If(t = 7 AndAlso yobi <> "", yobi, t.ToString())))
            For i As Integer = 0 To days - 1
                ' The event row (-1) reads the schedule entry for the date and has no result text;
                ' period rows read planned (0) and actual (1) lessons.
                Dim yotei As String = If(t = -1, C_TC_YOTEI.FindData(dates(i)).Yotei, KomaText(0, dates(i), t))
                Dim jissi As String = If(t = -1, "", KomaText(1, dates(i), t))
                ' Actual text is appended after "→" on a new line only if it exists and differs,
                ' e.g. plan "国語" and actual "算数" give "国語" LF "→算数"; matching texts print once.
                r("C" & i.ToString()) = yotei & If(jissi <> "" AndAlso jissi <> yotei, vbLf & "→" & jissi, "")
            Next
            fncSetHoliday(r, "", dates)
        Next
    End Sub

    Private Function HyojunMinutes() As Integer
        ' Read afresh on every call, so each Jisuu conversion fetches the standard minutes again.
        Return C_TC_PRINT_DEFAULT.週案時数表().標準１時数の分数
    End Function

    ''' <summary>分を時数 (標準1時数の分数で割り、小数は2桁まで) にする。</summary>
    Private Function Jisuu(ByVal prmMinutes As Decimal) As String
        ' Decimal division then at most two decimals: 90 minutes at 45 gives "2", 50 gives "1.11",
        ' -45 gives "-1"; a standard of zero raises DivideByZeroException.
        Return (prmMinutes / HyojunMinutes()).ToString("0.##")
    End Function

    ''' <summary>
    ''' 時数の行: 見出し (Kind -1) と、教科ごとの週の予定・実施・差、月・学期の累計、学期の残り (か達成率)、年間の累計と残り (か達成率)。
    ''' ＋－表示は残りをマイナスでも出す。
    ''' </summary>
    Private Sub AddHoursRows(ByVal dt As DataTable)
        Dim week As ComTeacher.TC_PERIOD_WEEK = PrintWeek()
        ' The heading row is an ordinary J row marked Kind "-1"; its column texts come from
        ' titles, placed from WEEK_COLUMNS(38) onward.
        Dim head As DataRow = NewWeekRow(dt, "J", week)
        head("Kind") = "-1"
        ' The two remaining-hours columns switch heading with the achievement-rate option,
        ' matching the values chosen for GZan and NZan below.
        Dim titles As String() = {"教科", "週予定", "週実施", "差", "月累計", "学期累計", If(rbtTassei.Checked, "学期達成率", "学期残"), "年間累計", If(rbtTassei.Checked, "年間達成率", "年間残")}
        For i As Integer = 0 To titles.Length - 1
            head(WEEK_COLUMNS(38 + i)) = titles(i)
        Next
        ' The display-mode flag is passed as a Boolean (true when m_intHyojiMode is 0); the same
        ' standard minutes are handed to the list so its figures and Jisuu use one base.
        Dim lst As New LIST_JD_SYUUAN_PRINT(C_CL, 1, week.WeekF, week.WeekT, C_TC_PERIOD.LIST(0), m_intGakki, m_intHyojiMode = 0, HyojunMinutes())
        For Each p As JD_SYUUAN_PRINT In lst.LIST
            Dim r As DataRow = NewWeekRow(dt, "J", week)
            ' Kind is the numeric value of the row type as text, so the report can style subject,
            ' total and heading rows differently.
            r("Kind") = CInt(p.行種別).ToString()
            r("Subject") = RowName(p)
            r("Yotei") = Jisuu(p.SBudget)
            r("Jissi") = Jisuu(p.SResult)
            ' Difference is actual minus planned, so a shortfall is negative: 135 - 180 = -45
            ' minutes prints "-1" at 45 minutes per hour.
            r("Sa") = Jisuu(p.SResult - p.SBudget)
            r("MRuikei") = Jisuu(p.MRuikei)
            r("GRuikei") = Jisuu(p.GRuikei)
            ' With the rate option the list's rate text is copied unchanged; otherwise the
            ' remaining minutes are converted to hours.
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
        ' Only rows already in dt are touched, so this must run after the SetPrintData step;
        ' running it first leaves the new rows without title, stamps or memo title.
        For Each r As DataRow In dt.Rows
            Dim lesson As Boolean = CStr(r("Part")) = "S"
            Dim one As Boolean = dt Is _dtSyuuan2010
            ' Lesson rows and every row of the combined table take the weekly plan title; J rows
            ' in the separate hours table take the hours title.
            r("Title") = If(lesson OrElse one, txtSyuuan.Text, txtJisuu.Text)
            r("Kumi") = txtKumi.Text
            r("Teacher") = txtTannin.Text
            ' On the combined sheet stamps depend only on chkKenin; on separate sheets each part
            ' also needs its own stamp check box.
            Dim keninOn As Boolean = chkKenin.Checked AndAlso (one OrElse If(lesson, chkKeninSyuuan.Checked, chkKeninJisuu.Checked))
            For i As Integer = 0 To 4
                ' The selected index of cmbKeninSu is the number of stamp slots: index 3 fills
                ' Kenin1-3 and index 0 fills none; a shown slot with no name gets a single space,
                ' unlike hidden slots, which stay empty.
                r("Kenin" & (i + 1).ToString()) = If(keninOn AndAlso i < cmbKeninSu.SelectedIndex, If(kenin(i) = "", " ", kenin(i)), "")
            Next
            Dim memoOn As Boolean = chkMemo.Checked AndAlso (one OrElse If(lesson, rbtMemoSyuuan.Checked, rbtMemoJisuu.Checked))
            r("MemoTitle") = If(memoOn, If(txtMemoTitle.Text = "", "メモ", txtMemoTitle.Text), "")
            ' The memo text written by NewWeekRow is cleared on rows where the memo is not shown,
            ' which is why NewWeekRow must run before this.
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
        ' One V column per subject position, up to intGRangeSubjectColNum; subjects beyond that
        ' number are never printed.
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
        ' Subjects are capped at the column count and N records how many V columns are used.
        ' Values line up under the header only as far as each list returns subjects in the same
        ' order as the list used for the H row.
        Dim n As Integer = Math.Min(prmList.LIST.Count, intGRangeSubjectColNum)
        r("N") = n
        For i As Integer = 0 To n - 1
            Dim p As JD_SYUUAN_PRINT = prmList.LIST(i)
            ' A Nothing selector marks the header line and writes names; otherwise the selected
            ' minutes are converted to hours.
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
                ' Same stamp-slot rule as SetWeekInfo, but without per-sheet choices, since each
                ' hours table is one sheet.
                r("Kenin" & (i + 1).ToString()) = If(chkKenin.Checked AndAlso i < cmbKeninSu.SelectedIndex, If(kenin(i) = "", " ", kenin(i)), "")
            Next
        Next
    End Sub

    ''' <summary>yyyyMM の月の値 (一覧の Id) から月。</summary>
    Private Shared Function MonthOf(ByVal prmId As Object) As Integer
        ' Keeps the last two digits, so an Id of the form yyyy04 gives 4.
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
        ' One month-level list serves the header names and all four total lines, so those lines
        ' share its column order.
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, 1, month, minus, HyojunMinutes())
        Dim first As Date = clsUtil.StringToDate(CStr(cmbGetudo.SelectedValue) & "01", "yyyyMMdd")
        AddJisuuHyoLine(_dtJisuuGetudo, "1", "H", "日", "曜", total, Nothing)
        ' Runs once per day of the month: the last day (first of next month minus one) gives 30
        ' for a 30-day month, so i is 0 to 29.
        For i As Integer = 0 To first.AddMonths(1).AddDays(-1).Day - 1
            Dim d As Date = first.AddDays(i)
            Dim day As New LIST_JD_SYUUAN_PRINT(C_CL, d.ToString("yyyyMMdd"), minus)
            ' Each day gets its own list, so the daily values only match the header columns when
            ' that list yields subjects in the same order as the monthly list.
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
        ' The whole-year list supplies the header names and both year lines at the end.
        Dim year As New LIST_JD_SYUUAN_PRINT(tcn, C_CL, 1, 9, minus, HyojunMinutes())
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "H", "", "", year, Nothing)
        ' Months run in school-year order, April first, so January to March follow December.
        For Each m As Integer In {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            AddJisuuHyoLine(_dtJisuuTukibetu, "1", "D", m.ToString() & "月", "", New LIST_JD_SYUUAN_PRINT(C_CL, 1, m, minus, HyojunMinutes()), Function(p) p.SResult)
        Next
        ' Three term lines when Gakisei is 1, otherwise two.
        For g As Integer = 1 To If(C_TC_PERIOD.LIST(0).Gakisei = 1, 3, 2)
            AddJisuuHyoLine(_dtJisuuTukibetu, "1", "D", g.ToString() & "学期", "", New LIST_JD_SYUUAN_PRINT(tcn, C_CL, 1, g, minus, HyojunMinutes()), Function(p) p.SResult)
        Next
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "T", "年間", "", year, Function(p) p.SResult)
        AddJisuuHyoLine(_dtJisuuTukibetu, "1", "T", "年間標準", "", year, Function(p) p.NHyojun)
    End Sub

    Private Sub subJisuuTukibetuSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuTukibetu, "時数表（月別・学期別）")
    End Sub

    ''' <summary>
    ''' 月指定の帳票 (R_JisuuTukisitei) のテーブル: 時数表のテーブル (V1-V31 は科目名) に、一件 (月・計・年間) ごとの
    ''' 見出し (HeadTitle・OutDay・Nendo・ClassTeacher・HeadJisuu、科目の列の数 Sum、計の列の番号 Kei1-6)、MonthGakki、
    ''' 3行の題 Title1-3 と、行・列ごとの時数の整数部 SubjectSuu{行}_{列} と小数部 SubjectBun{行}_{列}。
    ''' </summary>
    Private Sub subJisuuTukisiteiCreatePrintTable()
        _dtJisuuTukisitei = NewJisuuHyoTable()
        ' Extra heading fields for the one-month-range report, stored on every record row.
        For Each c As String In {"HeadTitle", "OutDay", "Nendo", "ClassTeacher", "HeadJisuu", "Sum", "Kei1", "Kei2", "Kei3", "Kei4", "Kei5", "Kei6", "MonthGakki", "Title1", "Title2", "Title3"}
            _dtJisuuTukisitei.Columns.Add(c, GetType(String))
        Next
        ' For each of the three value lines and each subject, whole and decimal parts sit in
        ' separate columns, so the report can print them apart.
        For r As Integer = 1 To 3
            For i As Integer = 1 To intGRangeSubjectColNum
                _dtJisuuTukisitei.Columns.Add("SubjectSuu" & r.ToString() & "_" & i.ToString(), GetType(String))
                _dtJisuuTukisitei.Columns.Add("SubjectBun" & r.ToString() & "_" & i.ToString(), GetType(String))
            Next
        Next
    End Sub

    Private Sub subJisuuTukisiteiInitPrintTable()
        _dtJisuuTukisitei.Rows.Clear()
    End Sub

    ''' <summary>月指定: From から To の月ごとの標準・実施・残、その計の標準・実施・残、年間の標準・累計・残。</summary>
    Private Sub subJisuuTukisiteiSetPrintData()
        Dim minus As Boolean = m_intHyojiMode = 0
        ' Only From and To month numbers go to the total list, while the loop below walks combo
        ' indices between them.
        Dim f As Integer = MonthOf(cmbSiteiFrom.SelectedValue)
        Dim t As Integer = MonthOf(cmbSiteiTo.SelectedValue)
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, 1, f, t, minus, HyojunMinutes())
        Dim month As Func(Of JD_SYUUAN_PRINT, Decimal()) = Function(p) {p.MHyojun, p.SResult, p.MZansu}
        ' Month Ids are read from cmbSiteiFrom's item list, so both combos must list the same
        ' months in the same order; if From's index is above To's, no month records are added and
        ' only 計 and 年間 remain.
        For i As Integer = cmbSiteiFrom.SelectedIndex To cmbSiteiTo.SelectedIndex
            Dim m As Integer = MonthOf(CType(cmbSiteiFrom.Items(i), DataRowView)("Id"))
            AddTukisiteiRecord(m.ToString() & "月", {"標準", "実施", "残"}, New LIST_JD_SYUUAN_PRINT(C_CL, 1, m, minus, HyojunMinutes()), month)
        Next
        AddTukisiteiRecord("計", {"標準", "実施", "残"}, total, month)
        ' The year record shows standard, running total and remaining for the year instead of
        ' month figures.
        AddTukisiteiRecord("年間", {"標準", "累計", "残"}, total, Function(p) {p.NHyojun, p.NRuikei, p.NZansu})
    End Sub

    ''' <summary>一件: 科目の列は LIST_JD_SYUUAN_PRINT の行の順 (31 まで)、3行は prmValues の時数。教科合計・集計行の列が計の列。</summary>
    Private Sub AddTukisiteiRecord(ByVal prmName As String, ByVal prmTitles As String(), ByVal prmList As LIST_JD_SYUUAN_PRINT,
                                   ByVal prmValues As Func(Of JD_SYUUAN_PRINT, Decimal()))
        Dim r As DataRow = _dtJisuuTukisitei.NewRow()
        r("Week") = "1"
        r("HeadTitle") = "月"
        r("MonthGakki") = prmName
        ' Sum holds the number of subject columns, later used for column widths and for
        ' TukisiteiLines.
        Dim n As Integer = Math.Min(prmList.LIST.Count, intGRangeSubjectColNum)
        r("Sum") = n
        Dim kei As Integer = 0
        For k As Integer = 1 To 3
            r("Title" & k.ToString()) = prmTitles(k - 1)
        Next
        For i As Integer = 1 To n
            Dim p As JD_SYUUAN_PRINT = prmList.LIST(i - 1)
            r("V" & i.ToString()) = RowName(p)
            ' Up to six positions of subject-total or aggregate rows are noted in Kei1-Kei6
            ' (1-based column numbers); further such rows are not marked.
            If kei < 6 AndAlso (p.行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計 OrElse p.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行) Then
                kei += 1
                r("Kei" & kei.ToString()) = i
            End If
            Dim v As Decimal() = prmValues(p)
            For k As Integer = 1 To 3
                ' The hours text is split at "." so "1.11" stores "1" and ".11" and "2" stores "2"
                ' and ""; this assumes the current culture writes a period as decimal separator.
                Dim s As String() = Jisuu(v(k - 1)).Split("."c)
                r("SubjectSuu" & k.ToString() & "_" & i.ToString()) = s(0)
                r("SubjectBun" & k.ToString() & "_" & i.ToString()) = If(s.Length > 1, "." & s(1), "")
            Next
        Next
        _dtJisuuTukisitei.Rows.Add(r)
    End Sub

    ''' <summary>月指定のテーブルを Excel の行に: 科目名の行と、一件ごとに3行 (最初の行に月、題、科目ごとの時数)。</summary>
    Private Function TukisiteiLines() As DataTable
        Dim dt As DataTable = NewJisuuHyoTable()
        ' Heading names and column count come from the first record, so the table needs at least
        ' one record; SetPrintData always adds 計 and 年間.
        Dim n As Integer = CInt(_dtJisuuTukisitei.Rows(0)("Sum"))
        Dim head As DataRow = dt.Rows.Add()
        head("N") = n
        For i As Integer = 1 To n
            head("V" & i.ToString()) = _dtJisuuTukisitei.Rows(0)("V" & i.ToString())
        Next
        For Each r As DataRow In _dtJisuuTukisitei.Rows
            For k As Integer = 1 To 3
                Dim line As DataRow = dt.Rows.Add()
                ' Each record becomes three lines; only the first carries the month or term label,
                ' and the split hours are joined back into one text per cell.
                line("C0") = If(k = 1, r("MonthGakki"), "")
                line("C1") = r("Title" & k.ToString())
                line("N") = n
                For i As Integer = 1 To n
                    line("V" & i.ToString()) = CStr(r("SubjectSuu" & k.ToString() & "_" & i.ToString())) & CStr(r("SubjectBun" & k.ToString() & "_" & i.ToString()))
                Next
            Next
        Next
        Return dt
    End Function

    ''' <summary>
    ''' 見出しの値と、帳票の枠の位置・幅・高さ・文字の大きさ (mdlSyuuanPrint): 横は R_JisuuTukisitei の用紙の幅 (PrintWidth、左右 0.3 インチを空ける) を
    ''' 月・題の列と科目の列 (Sum) で分け、縦は見出しの下に全ての件が1ページに入る行の高さ (0.25 インチまで)。
    ''' </summary>
    Private Sub subJisuuTukisiteiSetPrintInfo()
        SetJisuuHyoInfo(_dtJisuuTukisitei, "時数表（" & cmbSiteiFrom.Text & "～" & cmbSiteiTo.Text & "）")
        For Each r As DataRow In _dtJisuuTukisitei.Rows
            r("OutDay") = "印刷日 " & Date.Today.ToString("yyyy/MM/dd")
            r("Nendo") = G_Nendo.ToString() & "年度"
            r("ClassTeacher") = txtKumi.Text & "  " & txtTannin.Text
            r("HeadJisuu") = "単位：時数"
        Next
        ' At least 1, so an empty subject list does not divide by zero in the width formula.
        Dim n As Integer = Math.Max(1, CInt(_dtJisuuTukisitei.Rows(0)("Sum")))
        Dim width As Double
        ' A report instance is created only to read its printable width and is disposed at once.
        Using rpt As New R_JisuuTukisitei
            width = rpt.PrintWidth
        End Using
        ' Width minus 0.6 (both 0.3 margins) and 0.9 (the 0.45 month and 0.45 title columns),
        ' shared by 2 columns per subject and floored to 3 decimals: width 10 with 10 subjects
        ' gives 8.5 / 20 = 0.425.
        Dim std As Double = Math.Floor((width - 0.6 - 0.9) / (2 * n) * 1000) / 1000
        m_dblHdSize = 10
        ' Subject font is 80 percent of the column width in points (72 per inch), capped at 9:
        ' 0.425 gives floor(24.48) = 24, so 9.
        m_dblSubjectSize = Math.Min(9, Math.Floor(std * 72 * 0.8))
        m_JisuuTukisiteiXInfo = New JisuuTukisiteiXInfo With {
            .dblMonthGakkiX = 0.3, .dblMonthGakkiWidth = 0.45, .dblTitleX = 0.75, .dblTitleWidth = 0.45, .dblStdWidth = std,
            .dblSubjectWidth = Math.Min(std, m_dblSubjectSize / 72 * 1.5), .dblWidth = 0.9 + 2 * n * std,
            .dblNendoWidth = 1.0, .dblClassWidth = 1.0, .dblKeninX = width - 0.3 - 1.7, .dblKeninWidth = 0.55}
        Dim tate As Boolean = m_intPaperLayout = PaperLayout.Tate
        Dim height As Double = If(m_intPaperSize = PaperSize.B4, If(tate, 14.33, 10.12), If(tate, 11.69, 8.27))
        Dim hd As Double = 0.25
        ' Body height is the page height less 0.6 of margin, the heading block (0.25 * 26 / 3 +
        ' 0.2, about 2.367) and 0.1 more; a height of 11.69 leaves about 8.623.
        Dim body As Double = height - 0.6 - (hd * 26 / 3 + 0.2) - 0.1
        ' Every record takes three lines; 14 records (12 months, 計, 年間) give 8.623 / 42 = 0.2053,
        ' floored to 0.205 and capped at 0.25.
        Dim dt As Double = Math.Min(0.25, Math.Floor(body / (3 * _dtJisuuTukisitei.Rows.Count) * 1000) / 1000)
        m_JisuuTukisiteiYInfo = New JisuuTukisiteiYInfo With {.dblHdRowHeight = hd, .dblDtRowHeight = dt}
        ' Value font is 1.5 points per 72nd of row height, rounded down to a half point and capped
        ' at 9: 0.205 gives floor(22.14) / 2 = 11, so 9.
        m_dblStdSize = Math.Min(9, Math.Floor(dt * 72 * 1.5) / 2)
        m_intSemester = If(C_TC_PERIOD.LIST(0).Gakisei = 1, 1, 0)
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
            ' Either the kept week alone, or every week between the two combos' indices, with Ids
            ' read from cmbWeekFrom's items.
            weeks.Add(C_TC_PERIOD_WEEK.FindData(-1, m_intWeekNoKeep, "", "", "", ""))
        Else
            For i As Integer = cmbWeekFrom.SelectedIndex To cmbWeekTo.SelectedIndex
                weeks.Add(C_TC_PERIOD_WEEK.FindData(-1, CInt(CType(cmbWeekFrom.Items(i), DataRowView)("Id")), "", "", "", ""))
            Next
        End If
        ' The total spans the first to last chosen week; an empty list (From index above To index)
        ' makes First raise InvalidOperationException.
        Dim total As New LIST_JD_SYUUAN_PRINT(C_CL, weeks.First(), weeks.Last(), minus, HyojunMinutes())
        AddJisuuHyoLine(_dtJisuuSyuusitei, "1", "H", "", "", total, Nothing)
        For Each w As ComTeacher.TC_PERIOD_WEEK In weeks
            Dim lst As New LIST_JD_SYUUAN_PRINT(C_CL, w, minus, HyojunMinutes())
            ' Each week takes two lines: week number with planned hours, then start date with
            ' actual hours.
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
