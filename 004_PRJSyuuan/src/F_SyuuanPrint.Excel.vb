Imports ComShare
Imports ComShare.MS

''' <summary>
''' 週案の印刷の Excel 出力。実行ファイルの横の excel フォルダのテンプレート (週案_1枚.xlsx: 一枚のシート、週案.xlsx: 授業案と
''' 時数のシート、時数表.xlsx: 一枚のシート) を保存先に写し、F_SyuuanPrint.vb のセルの位置 (S・J・G) に印刷テーブルの値を書く。
''' 週案は週ごとにシートを写す。
''' </summary>
Partial Public Class F_SyuuanPrint

    Private Const EXL_SYUUAN_ONE As String = "週案_1枚.xlsx"
    Private Const EXL_SYUUAN_TWO As String = "週案.xlsx"
    Private Const EXL_JISUUHYO As String = "時数表.xlsx"

    ''' <summary>授業案の曜日の最初の列 (月曜から、5日か7日)。</summary>
    Private Shared ReadOnly COL5_DAYS As String() = {strRangeCol5Getu1, strRangeCol5Ka1, strRangeCol5Sui1, strRangeCol5Moku1, strRangeCol5Kin1}
    ''' <summary>
    ''' Day d of a row writes column C{d} (dates D{d}) into COL7_DAYS(d), Monday at 0 to Sunday at
    ''' 6; COL5_DAYS stops at Friday.
    ''' </summary>
    Private Shared ReadOnly COL7_DAYS As String() = {strRangeCol7Getu1, strRangeCol7Ka1, strRangeCol7Sui1, strRangeCol7Moku1, strRangeCol7Kin1, strRangeCol7Do1, strRangeCol7Nichi1}
    ''' <summary>
    ''' Periods 1 to 7 are at indexes 0 to 6.
    ''' </summary>
    Private Shared ReadOnly TIME_ROWS As String() = {strRangeRowTime1, strRangeRowTime2, strRangeRowTime3, strRangeRowTime4, strRangeRowTime5, strRangeRowTime6, strRangeRowTime7}

    ''' <summary>数字の値は数として書く。</summary>
    Private Sub SetCell(ByVal prmAddress As String, ByVal prmValue As Object)
        ' Convert.ToString turns Nothing and DBNull into ""; text that parses as a number in the
        ' current culture is written as a Double ("12.5" becomes 12.5, "007" becomes 7), anything
        ' else as text.
        Dim v As String = Convert.ToString(prmValue)
        Dim d As Double
        XlsCreator1.Cell(prmAddress).Value = If(Double.TryParse(v, d), CObj(d), v)
    End Sub

    ''' <summary>テンプレート prmTemplate を写す保存先を選ばせて開く。取りやめたら False。</summary>
    Private Function OpenExcel(ByVal prmTemplate As String, ByVal prmName As String) As Boolean
        ' The suggested name is the class text, an underscore and the report name, e.g. txtKumi
        ' "1組" and "週案" give "1組_週案.xlsx"; an empty path means the user cancelled.
        Dim file As String = clsUtil.ExcelSaveFileDialog(Me, prmTemplate, txtKumi.Text & "_" & prmName & ".xlsx")
        If file = String.Empty Then Return False
        XlsCreator1.OpenBook(file, "")
        Return True
    End Function

    ''' <summary>テンプレートのシート (先頭の prmCount 枚) を消して保存する。</summary>
    Private Sub CloseExcel(ByVal prmCount As Integer)
        ' The template sheets are the first prmCount sheets because NewSheet appends copies after
        ' them, so deleting from 0 leaves only the filled sheets; the message follows closing the
        ' book.
        XlsCreator1.DeleteSheet(0, prmCount)
        XlsCreator1.CloseBook(True)
        clsMsg.ShowMessage(Me, clsMsg.メッセージID.P01)
    End Sub

    ''' <summary>テンプレートのシート prmSrc を末尾に写して、そのシートを選ぶ。</summary>
    Private Sub NewSheet(ByVal prmSrc As Integer, ByVal prmName As String)
        ' The copy goes to position SheetCount, the end, and becomes the current sheet for the
        ' following SetCell calls.
        XlsCreator1.CopySheet(prmSrc, XlsCreator1.SheetCount, prmName)
        XlsCreator1.SheetNo = XlsCreator1.SheetCount - 1
    End Sub

    ''' <summary>週案 (授業案と時数を1枚に): 週ごとのシートに授業案と、その下 (56行目から) に時数。</summary>
    Private Function fncSyuuanExcelEdit2() As Boolean
        If Not OpenExcel(EXL_SYUUAN_ONE, txtSyuuan.Text) Then Return False
        Dim n As Integer = 0
        ' One sheet per distinct Week value, in the order the weeks first appear in the table.
        For Each week In _dtSyuuan2010.Rows.Cast(Of DataRow).GroupBy(Function(r) CStr(r("Week")))
            n += 1
            ' The first week gets the plain name and later ones a number, e.g. 週案, 週案2, 週案3.
            NewSheet(0, txtSyuuan.Text & If(n > 1, n.ToString(), ""))
            Dim five As Boolean = WriteLessonSheet(week.Where(Function(r) CStr(r("Part")) = "S").ToList(), True)
            ' The five-day layout returned by WriteLessonSheet also picks the hours columns.
            Dim col As Integer = If(five, intRangeCol5Jisu, intRangeCol7Jisu)
            Dim timeCol As String = If(five, strRangeCol5Time, strRangeCol7Time)
            ' The first J row holds the row headings written into the time column; each later row
            ' is one subject placed 3 columns apart from col (j = 1 at col, j = 2 at col + 3).
            ' Each week needs at least one J row.
            Dim hours As List(Of DataRow) = week.Where(Function(r) CStr(r("Part")) = "J").ToList()
            ' rows(i) and fields(i) pair by index: each field goes into its own sheet row.
            Dim rows As Integer() = {intRangeRowSubject, intRangeRowSyujisu, intRangeRowRuikei, intRangeRowHyoujun, intRangeRowZanjisu}
            Dim fields As String() = {"Subject", "Jissi", "NRuikei", "GRuikei", "NZan"}
            For i As Integer = 0 To rows.Length - 1
                SetCell(timeCol & rows(i).ToString(), hours(0)(fields(i)))
                For j As Integer = 1 To hours.Count - 1
                    SetCell(clsUtil.ExlR1C1ToA1(rows(i), col + (j - 1) * 3), hours(j)(fields(i)))
                Next
            Next
        Next
        ' Only the one template sheet is removed.
        CloseExcel(1)
        Return True
    End Function

    ''' <summary>週案 (2枚): 週ごとに授業案のシートと時数のシート。</summary>
    Private Function fncSyuuanExcelEdit() As Boolean
        If Not OpenExcel(EXL_SYUUAN_TWO, txtSyuuan.Text) Then Return False
        Dim n As Integer = 0
        For Each week In _dtSyuuan.Rows.Cast(Of DataRow).GroupBy(Function(r) CStr(r("Week")))
            n += 1
            Dim suffix As String = If(n > 1, n.ToString(), "")
            ' The templates stay at 0 and 1 because copies go to the end.
            NewSheet(0, txtSyuuan.Text & suffix)
            WriteLessonSheet(week.ToList(), False)
            NewSheet(1, txtJisuu.Text & suffix)
            ' Hours rows come from _dtJisuu by the same Week key; the first row also supplies the
            ' header values.
            Dim hours As List(Of DataRow) = _dtJisuu.Rows.Cast(Of DataRow).Where(Function(r) CStr(r("Week")) = week.Key).ToList()
            Dim top As DataRow = hours(0)
            SetCell(strJRangeGakki, top("Gakki"))
            SetCell(strJRangeKumi, top("Kumi") & "  " & top("Teacher"))
            SetCell(strJRangeWeek, top("WeekNm"))
            SetCell(strJRangeTitle, top("Title"))
            SetKenin(top, {strJRangeKenin1T, strJRangeKenin2T, strJRangeKenin3T, strJRangeKenin4T, strJRangeKenin5T})
            ' When rbtTassei is checked the last two pairs write to the achievement-rate columns
            ' instead of the remaining-hours columns; the field written stays the same.
            Dim cols As String() = {strRangeColSubject, strRangeColWBudgetSuu, strRangeColWResultSuu, strRangeColWCompSuu, strRangeColMRuikeiSuu,
                                    strRangeColGRuikeiSuu, If(rbtTassei.Checked, strRangeColGTassei, strRangeColGZansuuSuu),
                                    strRangeColYRuikeiSuu, If(rbtTassei.Checked, strRangeColYTassei, strRangeColYZansuuSuu)}
            For i As Integer = 0 To hours.Count - 1
                For j As Integer = 0 To cols.Length - 1
                    ' Row i goes to intRangeRowDetail + i, and column j takes field
                    ' WEEK_COLUMNS(38 + j).
                    SetCell(cols(j) & (intRangeRowDetail + i).ToString(), hours(i)(WEEK_COLUMNS(38 + j)))
                Next
            Next
            SetCell(strJRangeMemoTitle, top("MemoTitle"))
            SetCell(strJRangeMemo, top("Memo"))
        Next
        ' Both template sheets are removed.
        CloseExcel(2)
        Return True
    End Function

    ''' <summary>
    ''' Kenin1 to Kenin5 go to the five given cells in order.
    ''' </summary>
    Private Sub SetKenin(ByVal prmRow As DataRow, ByVal prmCells As String())
        For i As Integer = 0 To 4
            SetCell(prmCells(i), prmRow("Kenin" & (i + 1).ToString()))
        Next
    End Sub

    ''' <summary>授業案のシートの見出し・曜日・行事 (11行目)・朝の時間 (14行目)・時限 (19行目から5行ごと) の授業・メモ。5日なら _1 の位置。prmOne は1枚 (メモは 68 行目から)。</summary>
    Private Function WriteLessonSheet(ByVal prmRows As List(Of DataRow), ByVal prmOne As Boolean) As Boolean
        Dim top As DataRow = prmRows(0)
        ' Days "5" selects the five-day cell set, any other value the seven-day one.
        Dim five As Boolean = CStr(top("Days")) = "5"
        Dim days As String() = If(five, COL5_DAYS, COL7_DAYS)
        SetCell(If(five, strSRangeGakki_1, strSRangeGakki), top("Gakki"))
        SetCell(If(five, strSRangeKumi_1, strSRangeKumi), top("Kumi") & "  " & top("Teacher"))
        SetCell(If(five, strSRangeWeek_1, strSRangeWeek), top("WeekNm"))
        SetCell(If(five, strSRangeTitle_1, strSRangeTitle), top("Title"))
        SetKenin(top, If(five, {strSRangeKenin1T_1, strSRangeKenin2T_1, strSRangeKenin3T_1, strSRangeKenin4T_1, strSRangeKenin5T_1},
                               {strSRangeKenin1T, strSRangeKenin2T, strSRangeKenin3T, strSRangeKenin4T, strSRangeKenin5T}))
        For d As Integer = 0 To days.Length - 1
            SetCell(days(d) & strRangeRowDate, top("D" & d.ToString()))
        Next
        For Each r As DataRow In prmRows
            Dim koma As Integer = CInt(r("Koma"))
            ' Rows beyond period 7 have no place on the sheet and are skipped.
            If koma > TIME_ROWS.Length Then Continue For
            ' -1 is the event row, 0 the morning row and 1 to 7 TIME_ROWS(koma - 1); Math.Max
            ' sends any value below -1 to period 1.
            Dim row As String = If(koma = -1, strRangeRowEvent, If(koma = 0, strRangeRowMorning, TIME_ROWS(Math.Max(0, koma - 1))))
            SetCell(If(five, strRangeCol5Time, strRangeCol7Time) & row, r("Line"))
            For d As Integer = 0 To days.Length - 1
                SetCell(days(d) & row, r("C" & d.ToString()))
            Next
        Next
        ' The one-sheet layout uses the second set of memo cells.
        If prmOne Then
            SetCell(If(five, strSRangeMonToFriMemoTitle2, strSRangeMonToSunMemoTitle2), top("MemoTitle"))
            SetCell(If(five, strSRangeMonToFriMemo2, strSRangeMonToSunMemo2), top("Memo"))
        Else
            SetCell(If(five, strSRangeMonToFriMemoTitle, strSRangeMonToSunMemoTitle), top("MemoTitle"))
            SetCell(If(five, strSRangeMonToFriMemo, strSRangeMonToSunMemo), top("Memo"))
        End If
        Return five
    End Function

    ''' <summary>時数表 (今出す表): 題・組と先生・検印、5行目から行の見出し (C0 を D 列、C1 を F 列) と科目ごとの時数 (H 列から4列ごと)。月指定は一件を3行に。</summary>
    Private Function fncJisuuHyoExcelEdit() As Boolean
        ' The first of the four tables that is not Nothing, in the order month, by-month,
        ' month-range, week-range; its first row supplies the header.
        Dim dt As DataTable = If(_dtJisuuGetudo, If(_dtJisuuTukibetu, If(_dtJisuuTukisitei, _dtJisuuSyuusitei)))
        Dim top As DataRow = dt.Rows(0)
        If Not OpenExcel(EXL_JISUUHYO, CStr(top("Title"))) Then Return False
        NewSheet(0, "時数表")
        SetCell(strGRangeMonth, top("Title"))
        SetCell(strGRangeKumiTeacher, top("Kumi") & "  " & top("Teacher"))
        SetCell(strGRangeJisuu, "単位：時数")
        SetKenin(top, {strGRangeKenin1T, strGRangeKenin2T, strGRangeKenin3T, strGRangeKenin4T, strGRangeKenin5T})
        ' The row number is the address after its first character, so "D5" gives 5.
        Dim row As Integer = CInt(strGRangeDate.Substring(1))
        ' The header is read from the month-range table before the table is swapped for its
        ' expanded lines.
        If dt Is _dtJisuuTukisitei Then dt = TukisiteiLines()
        For Each r As DataRow In dt.Rows
            ' C0 goes the date and weekday column counts left of the first subject column, C1 the
            ' weekday count left of it.
            SetCell(clsUtil.ExlR1C1ToA1(row, intGRangeSubjectCol - EXCEL_G_DATE_COL_NUM - EXCEL_G_WEEKDAY_COL_NUM), r("C0"))
            SetCell(clsUtil.ExlR1C1ToA1(row, intGRangeSubjectCol - EXCEL_G_WEEKDAY_COL_NUM), r("C1"))
            ' N says how many values the row has; V1 is at intGRangeSubjectCol and each next one
            ' EXCEL_G_SUBJECT_COL_NUM columns further.
            For i As Integer = 1 To CInt(r("N"))
                SetCell(clsUtil.ExlR1C1ToA1(row, intGRangeSubjectCol + (i - 1) * EXCEL_G_SUBJECT_COL_NUM), r("V" & i.ToString()))
            Next
            row += 1
        Next
        CloseExcel(1)
        Return True
    End Function

End Class
