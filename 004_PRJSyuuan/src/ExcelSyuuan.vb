' Fills one weekly worksheet held in an XlsCreator workbook, with one 12-column block per day and
' two rows per period slot, and lays out a table of hour totals. The constructor picks row and
' column positions and the height budget MAX_HEIGHT from m_intPrintNum and the PRINT_DEFAULT
' weekend flags, and reads template row heights before anything changes them. UnvisibleRow loads
' _SAVE and builds _表示対象, which later methods read, so it must run before ArrangeKomaHeight,
' MakeupSyuuan, SetMemo and SetPrintArea1. Rows are hidden by setting their height to 0, and the
' height pass then grows or shrinks content rows to fit MAX_HEIGHT. SetPrintArea1 and
' SetPrintArea2 delete the zero-height rows bottom-up and then fix the print range. SetJisuuHyo1
' lays the totals out across columns for the PrintNum.One form, and SetJisuuHyo2 lays them down
' rows for the other form; both take their figures from LIST_JD_SYUUAN_PRINT lookups.
Imports ComClass.CL
Imports ComTeacher
Imports ComTeacher.TCN
Imports AdvanceSoftware.ExcelCreator
Imports AdvanceSoftware.ExcelCreator.Xls
Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComSys
Imports PRJ_Syuuan.F_SyuuanPrint2021

''' <summary>
''' Each instance works on one worksheet and one _YJ value. Several fields change as methods run:
''' MAX_HEIGHT and ミニコマ内容高さ change in the height pass, and the memo positions change in SetMemo.
''' Using the same instance for another sheet would start from those changed values rather than the
''' template ones.
''' </summary>
Public Class ExcelSyuuan

#Region "プロパティ"

    ''' <summary>
    ''' Data sources for plans, textbook units, classification items and per-week records. The
    ''' constructor does not assign them, so callers set both before calling any method that reads
    ''' them.
    ''' </summary>
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_CL As ComClass.CL

    ''' <summary>
    ''' The sheet every method writes to. Its row heights are also state that the layout methods
    ''' read back: a height of 0 means the row is hidden, and SetPrintArea1 and SetPrintArea2 delete
    ''' such rows.
    ''' </summary>
    Private _xls As XlsCreator
    ''' <summary>
    ''' Height budget for the rows that HyoHeight sums. It starts at a per-layout constant and grows
    ''' when UnvisibleRow hides the weekly memo block, or when ArrangeKomaHeight halves the memo row
    ''' or cuts the rows from 時数表位置. Those rows lie outside HyoHeight's sum, so freeing them raises
    ''' the budget instead of lowering the measured height.
    ''' </summary>
    Private MAX_HEIGHT As Single
    ''' <summary>
    ''' Period numbers, taken from CS.clsCst.コマ番号, that stay visible this week. UnvisibleRow builds
    ''' the list and NormalKomaCount and ArrangeKomaHeight read it, so it is Nothing until
    ''' UnvisibleRow has run.
    ''' </summary>
    Private _表示対象 As List(Of Integer)

#End Region

#Region "定数"

    '*******************************************
    '定数定義
    '*******************************************
    Private コマ位置() As Integer = New Integer(14) {12, 14, 16, 18, 20, 22, 24, _
                                                    26, 28, 30, 32, 34, 36, 38, _
                                                    40}
    ''' <summary>
    ''' コマ位置 above lists, in the same order as CS.clsCst.コマ番号, the first row of each period pair:
    ''' row コマ位置(i) holds the name and row コマ位置(i) + 1 the content, so the 15 entries cover rows 12
    ''' to 41. コマ名位置 is the column for period names, and コマ内容位置 is the first column of the Monday
    ''' block.
    ''' </summary>
    Private コマ名位置 As Integer
    ''' <summary>
    ''' Each later day block starts 12 columns to the right of the previous one; MakeupSyuuan adds
    ''' 12 per day.
    ''' </summary>
    Private コマ内容位置 As Integer
    ''' <summary>
    ''' The per-day memo text goes into row 42. Row 43 below it is the row that HyoHeight counts and
    ''' that HoseiKomaHeight and ArrangeKomaHeight resize like a period content row.
    ''' </summary>
    Private 日別メモ位置 As Integer = 42

    ''' <summary>
    ''' Row for the per-day event text. UnvisibleGyojiYote can zero it, and SetPrintArea1 then
    ''' deletes it.
    ''' </summary>
    Private 行事位置 As Integer = 11
    ''' <summary>
    ''' JisuuHeight and the shrinking step in ArrangeKomaHeight treat the eight rows from 時数表位置,
    ''' rows 47 to 54, as one block.
    ''' </summary>
    Private 時数表位置 As Integer = 47
    Private 時数表最終 As Integer = 56
    ''' <summary>
    ''' Cell that receives the weekly memo text; its title goes one row above, at メモタイトル列位置. The
    ''' constructor sets these positions, and SetMemo moves them when it writes the 時数 page.
    ''' </summary>
    Private メモ行位置 As Integer = 0
    Private メモ列位置 As Integer = 0
    Private メモタイトル列位置 As Integer = 0

    ''' <summary>
    ''' Top row and left column of the hour table. SetJisuuHyo1 builds bands of rows downward from
    ''' 科目行位置, and SetJisuuHyo2 builds columns rightward from 科目列位置.
    ''' </summary>
    Private 科目行位置 As Integer = 0
    Private 科目列位置 As Integer = 0

    ''' <summary>
    ''' First column of SetJisuuHyo1's blocks. Only the PrintNum.One branch of the constructor sets
    ''' it; otherwise it stays 0.
    ''' </summary>
    Private 時数列位置 As Integer = 0
    ''' <summary>
    ''' These heights are captured from the template in the constructor. ミニコマ内容高さ is lowered by 5 on
    ''' each pass of ArrangeKomaHeight's last loop, and メモ高さ and 時数表高さ give the space freed when
    ''' those rows shrink.
    ''' </summary>
    Private 科目高さ As Single = 0
    Private ミニコマ内容高さ As Single = 0
    Private 時数表高さ As Single = 0
    Private メモ高さ As Single = 0
#End Region

    ''' <summary>
    ''' Selects which record set is printed. With 0, the code uses YMemo and SBudget; with 1, it
    ''' uses JMemo and SResult and enables the colour comparison against the 0 record in
    ''' MakeupSyuuan.
    ''' </summary>
    Private _YJ As Integer = 0
    ''' <summary>
    ''' Week whose WeekF and WeekT strings, in yyyyMMdd form, drive the _SAVE lookup, the total-list
    ''' range and the month labels.
    ''' </summary>
    Private _WEEK As TC_PERIOD_WEEK
    ''' <summary>
    ''' Week record found by UnvisibleRow. Its MemoKbn chooses between per-day memos (value 1) and
    ''' the single weekly memo block (any other value, with 0 also enabling the memo halving step).
    ''' </summary>
    Private _SAVE As ComClass.JD_SYUUAN_SAVE


    ''' <summary>
    ''' Fixes the layout before any row changes. A Saturday or Sunday column moves the name, content
    ''' and memo columns two places left and raises MAX_HEIGHT, because there is one more day block
    ''' in the same width.
    ''' </summary>
    Public Sub New(ByVal prmXls As XlsCreator, ByVal prmWeek As TC_PERIOD_WEEK, ByVal prmYJ As Integer)

        ' PrintNum.One form: the hour table starts at row 46 and the weekly memo at row 59.
        If m_intPrintNum = PrintNum.One Then

            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                ' Value is in the same units as RowHeight and bounds row 11, all period rows and
                ' rows 42 to 43 together.
                MAX_HEIGHT = 678    '可変領域の最大高さ
                コマ名位置 = 4
                コマ内容位置 = 6
                科目列位置 = 14

                メモ列位置 = 4
                メモタイトル列位置 = 3

                時数列位置 = 14
            Else
                MAX_HEIGHT = 545.25
                コマ名位置 = 6
                コマ内容位置 = 8
                科目列位置 = 6

                メモ列位置 = 6
                メモタイトル列位置 = 4

                時数列位置 = 13
            End If

            科目行位置 = 46
            メモ行位置 = 59

        Else
            ' Other form: the weekly memo sits at row 48 and the hour table at row 12, column 6.
            ' The table is filled by SetJisuuHyo2.
            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                MAX_HEIGHT = 784.5
                コマ名位置 = 4
                コマ内容位置 = 6

                メモ列位置 = 4
                メモ行位置 = 48
                メモタイトル列位置 = 4

            Else
                MAX_HEIGHT = 644.5
                コマ名位置 = 6
                コマ内容位置 = 8

                メモ列位置 = 6
                メモ行位置 = 48
                メモタイトル列位置 = 6

            End If

            科目行位置 = 12
            科目列位置 = 6

        End If

        _xls = prmXls
        _WEEK = prmWeek
        _YJ = prmYJ

        ' These heights are read before UnvisibleRow or the height pass touch any row. Row 12
        ' gives 科目高さ, row 13 gives the starting ミニコマ内容高さ, and the メモ行位置 row gives メモ高さ, which
        ' ArrangeKomaHeight halves later.
        With _xls
            科目高さ = .Cell(clsUtil.ExlR1C1ToA1(コマ位置(0), 1)).RowHeight      '科目高さ
            ミニコマ内容高さ = .Cell(clsUtil.ExlR1C1ToA1(コマ位置(0) + 1, 1)).RowHeight        'ミニコマ内容高さ
            メモ高さ = .Cell(clsUtil.ExlR1C1ToA1(メモ行位置, 1)).RowHeight      'メモ高さ
        End With

        時数表高さ = JisuuHeight()      '時数表高さ

    End Sub

    ''' <summary>
    ''' Sums rows 時数表位置 to 時数表位置 + 7, that is rows 47 to 54. ArrangeKomaHeight uses this total to
    ''' work out how much MAX_HEIGHT gains when those rows are cut to a third.
    ''' </summary>
    Private Function JisuuHeight() As Single
        Dim ret As Single = 0.0F

        For i = 時数表位置 To 時数表位置 + 7
            ret = ret + _xls.Cell(clsUtil.ExlR1C1ToA1(i, 1)).RowHeight
        Next

        Return ret

    End Function

    ''' <summary>
    ''' Zeroing row 11 makes HyoHeight count it as 0, and SetPrintArea1 later deletes it.
    ''' </summary>
    Public Sub UnvisibleGyojiYote()
        If Not PRINT_DEFAULT.行事 Then
            _xls.Cell(clsUtil.ExlR1C1ToA1(行事位置, 1)).RowHeight = 0    '行事予定
        End If
    End Sub

    ''' <summary>
    ''' Hides the parts of the sheet this week does not use and records what stays, so the later
    ''' fill and height methods can rely on _SAVE and _表示対象.
    ''' </summary>
    Public Sub UnvisibleRow(ByVal Monday As DateTime)

        ' _SAVE is keyed by the Monday of the week's start date, computed from _WEEK.WeekF. The
        ' period list below uses the Monday argument instead.
        _SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(clsUtil.GetMonday(clsUtil.StringToDate(_WEEK.WeekF, "yyyyMMdd")).ToString("yyyyMMdd"))

        Dim rowList As List(Of Integer)
        Dim start As Integer, finish As Integer
        Dim i As Integer, j As Integer, k As Integer

        'メモ行非表示
        If _SAVE.MemoKbn = 1 Then

            ' Rows hidden for the weekly memo block run from its title row (メモ行位置 - 1) to メモ行位置 +
            ' 4. The PrintNum.One weekday form hides only メモ行位置 - 1 and メモ行位置. For example,
            ' PrintNum.One with a weekend column hides rows 58 to 63.
            start = 0       'メモ行の開始
            finish = 0      'メモ行の終了
            If m_intPrintNum = PrintNum.One Then
                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                    start = メモ行位置 - 1          'メモ行の開始
                    finish = メモ行位置 + 4      'メモ行の終了
                Else
                    start = メモ行位置 - 1          'メモ行の開始
                    finish = メモ行位置     'メモ行の終了
                End If
            Else
                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                    start = メモ行位置 - 1          'メモ行の開始
                    finish = メモ行位置 + 4      'メモ行の終了

                Else
                    start = メモ行位置 - 1          'メモ行の開始
                    finish = メモ行位置 + 4     'メモ行の終了

                End If


            End If

            ' Each row's height is added to MAX_HEIGHT before the row is zeroed, so the space the
            ' memo block gives up becomes available to the period rows.
            For j = start To finish
                MAX_HEIGHT = MAX_HEIGHT + _xls.Cell(clsUtil.ExlR1C1ToA1(j, 1)).RowHeight
                _xls.Cell(clsUtil.ExlR1C1ToA1(j, 1)).RowHeight = 0
            Next

            ' The per-day memo rows remain only when MemoKbn is 1 and PRINT_DEFAULT.メモ is on.
            If PRINT_DEFAULT.メモ = False Then

                '日別メモ非表示
                _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, 1)).RowHeight = 0
                _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1)).RowHeight = 0

            End If

        Else

            '日別メモ非表示
            _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, 1)).RowHeight = 0
            ' With any MemoKbn other than 1, the weekly block is kept and both per-day rows are
            ' hidden; MakeupSyuuan then writes the memo through SetMemo instead.
            _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1)).RowHeight = 0

        End If

        '対象のコマをリスト化
        _表示対象 = New List(Of Integer)
        ' rowList starts with every period number. Entries removed below stay shown, and the rest
        ' are hidden at the end.
        rowList = New List(Of Integer)
        rowList.AddRange(CS.clsCst.コマ番号)

        ' A period for which clsUtil.IsMiniKoma is false is always shown. A period for which it is
        ' true is shown only when PRINT_DEFAULT.ミニコマ is on; otherwise it stays in rowList and gets
        ' hidden.
        For Each UJKM As JD_SYUUAN_KOMA In P_CL.L_JD_SYUUAN_KOMA.FindList(Monday.ToString("yyyyMMdd"), _YJ, True)

            If clsUtil.IsMiniKoma(UJKM.Time) = False Then

                ' List.Remove drops only the first matching entry.
                rowList.Remove(UJKM.Time)
                _表示対象.Add(UJKM.Time)

            Else        'ミニコマ表示設定の場合、配列に追加

                If PRINT_DEFAULT.ミニコマ Then
                    rowList.Remove(UJKM.Time)
                    _表示対象.Add(UJKM.Time)
                End If

            End If

        Next

        'コマ非表示
        For j = rowList.Count - 1 To 0 Step -1
            ' clsUtil.IndexOf maps the period number back to its position in CS.clsCst.コマ番号, which
            ' is also its index into コマ位置. Both rows of the pair are zeroed, so HyoHeight,
            ' MakeupSyuuan and SetPrintArea1 all treat the period as hidden.
            i = clsUtil.IndexOf(rowList(j), CS.clsCst.コマ番号)
            _xls.Cell(clsUtil.ExlR1C1ToA1(コマ位置(i), 1)).RowHeight = 0
            _xls.Cell(clsUtil.ExlR1C1ToA1(コマ位置(i) + 1, 1)).RowHeight = 0
        Next

    End Sub

    ''' <summary>
    ''' Counts the rows that share the spare height in ArrangeKomaHeight(Single): each visible
    ''' non-mini period, plus one for row 43 when per-day memos are printed. For example, 6 normal
    ''' and 2 mini periods with per-day memos give 7.
    ''' </summary>
    Private Function NormalKomaCount() As Integer

        Dim ret As Integer = 0

        For Each num As Integer In _表示対象

            If clsUtil.IsMiniKoma(num) Then
                '何もしない
            Else
                ret = ret + 1
            End If
        Next

        If _SAVE.MemoKbn = 1 AndAlso PRINT_DEFAULT.メモ Then

            ret = ret + 1

        End If
        Return ret

    End Function

    ''' <summary>
    ''' Fits the variable rows into MAX_HEIGHT in stages and stops at the first stage that fits,
    ''' handing the leftover to ArrangeKomaHeight(Single). The stages are: rows as they are; content
    ''' rows at two thirds; the weekly memo row halved (MemoKbn 0 only); the rows from 時数表位置 at a
    ''' third; then the content height lowered 5 at a time.
    ''' </summary>
    Public Sub ArrangeKomaHeight()

        Dim H As Single

        H = HyoHeight()

        ' For example, the PrintNum.One weekday budget of 545.25 with H = 500 leaves 45.25 to
        ' spread.
        If H <= MAX_HEIGHT Then
            ArrangeKomaHeight(MAX_HEIGHT - H)
            Exit Sub
        End If

        '可変コマの調整
        HoseiKomaHeight()
        H = HyoHeight()
        If H <= MAX_HEIGHT Then
            ArrangeKomaHeight(MAX_HEIGHT - H)
            Exit Sub
        End If


        'まず、メモに手書きになってる場合は手書き欄を1/2にする
        If _SAVE.MemoKbn = 0 Then

            ' The weekly memo row lies outside HyoHeight, so H stays the same and half of メモ高さ is
            ' added to the budget instead. With MemoKbn 1, UnvisibleRow has already hidden this
            ' block.
            With _xls
                .Cell(clsUtil.ExlR1C1ToA1(メモ行位置, 1)).RowHeight = .Cell(clsUtil.ExlR1C1ToA1(メモ行位置, 1)).RowHeight / 2
            End With

            MAX_HEIGHT = MAX_HEIGHT + メモ高さ / 2

            If H <= MAX_HEIGHT Then
                ArrangeKomaHeight(MAX_HEIGHT - H)
                Exit Sub
            End If

        End If

        'それでも余裕が出来た場合時数表を全て1/3
        With _xls

            ' Each of the eight rows drops to a third, which frees two thirds of 時数表高さ; for
            ' example, a total of 120 adds 80 to MAX_HEIGHT. This stage runs whenever the earlier
            ' stages did not fit, whatever MemoKbn is.
            For t As Integer = 時数表位置 To 時数表位置 + 7

                .Cell(clsUtil.ExlR1C1ToA1(t, 1)).RowHeight = .Cell(clsUtil.ExlR1C1ToA1(t, 1)).RowHeight / 3

            Next

            MAX_HEIGHT = MAX_HEIGHT + 時数表高さ * 2 / 3

        End With

        If H <= MAX_HEIGHT Then
            ArrangeKomaHeight(MAX_HEIGHT - H)
            Exit Sub
        End If

        ' The loop exits only when the rows fit. Each pass lowers ミニコマ内容高さ by 5 and sets every
        ' visible content row to that value; the second call then sets only the visible
        ' mini-period rows to the same value.
        Do While True

            ミニコマ内容高さ = ミニコマ内容高さ - 5

            SetMiniKomaHeight(False)

            H = HyoHeight()

            If H <= MAX_HEIGHT Then
                ArrangeKomaHeight(MAX_HEIGHT - H)
                Exit Sub
            End If


            SetMiniKomaHeight(True)

            'そのうえで余裕が出来てた場合その分均等割に
            H = HyoHeight()
            If H <= MAX_HEIGHT Then
                ArrangeKomaHeight(MAX_HEIGHT - H)
                Exit Sub
            End If

        Loop


    End Sub

    ''' <summary>
    ''' Sets content rows (コマ位置(i) + 1) to ミニコマ内容高さ. False applies this to every period, and True
    ''' only to periods that clsUtil.IsMiniKoma accepts.
    ''' </summary>
    Private Sub SetMiniKomaHeight(ByVal blnMiniKomaOnly As Boolean)
        Dim i As Integer, j As Integer

        With _xls
            For i = 0 To CS.clsCst.コマ番号.Length - 1

                ' Rows already at 0 are left alone, so hidden periods stay hidden.
                If blnMiniKomaOnly = False OrElse clsUtil.IsMiniKoma(CS.clsCst.コマ番号(i)) Then     'ミニコマのみを縮めるわけではないか、ミニコマならば
                    j = コマ位置(i)

                    If .Cell(clsUtil.ExlR1C1ToA1(j + 1, 1)).RowHeight > 0 Then
                        .Cell(clsUtil.ExlR1C1ToA1(j + 1, 1)).RowHeight = ミニコマ内容高さ
                    End If

                End If

            Next
        End With

    End Sub

    ''' <summary>
    ''' Cuts every visible content row to two thirds of its height, for example 30 to 20. Row 43 is
    ''' cut too when MemoKbn is 1. Rows at 0 stay at 0.
    ''' </summary>
    Private Sub HoseiKomaHeight()

        Dim i As Integer, j As Integer

        With _xls
            For i = 0 To CS.clsCst.コマ番号.Length - 1

                j = コマ位置(i)

                If .Cell(clsUtil.ExlR1C1ToA1(j + 1, 1)).RowHeight > 0 Then
                    .Cell(clsUtil.ExlR1C1ToA1(j + 1, 1)).RowHeight = .Cell(clsUtil.ExlR1C1ToA1(j + 1, 1)).RowHeight / 3 * 2
                End If

            Next

            If _SAVE.MemoKbn = 1 Then
                .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1)).RowHeight = .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1)).RowHeight / 3 * 2
            End If

        End With

    End Sub

    ''' <summary>
    ''' Spreads H over the rows that NormalKomaCount counts, giving each the same whole share.
    ''' Mini-period rows get nothing.
    ''' </summary>
    Private Sub ArrangeKomaHeight(ByVal H As Single)

        Dim komas As Integer = NormalKomaCount()
        ' clsUtil.ToRoundDown to 0 places drops the fraction. For example, 45.25 over 7 rows gives
        ' 6 each, and the remaining 3.25 is left unused.
        Dim plusHeight As Single = clsUtil.ToRoundDown(H / komas, 0)
        Dim i As Integer
        Dim C As Cell
        Dim j As Integer

        For Each num As Integer In _表示対象

            If clsUtil.IsMiniKoma(num) Then
                '何もしない
            Else

                i = clsUtil.IndexOf(num, CS.clsCst.コマ番号)

                C = _xls.Cell(clsUtil.ExlR1C1ToA1(コマ位置(i) + 1, 1))
                C.RowHeight = C.RowHeight + plusHeight

            End If

        Next


        ' Row 43 gets the same share, which matches the extra 1 that NormalKomaCount adds for it.
        If _SAVE.MemoKbn = 1 AndAlso PRINT_DEFAULT.メモ Then

            C = _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1))
            C.RowHeight = C.RowHeight + plusHeight
        End If

    End Sub

    ''' <summary>
    ''' Sums row 11, both rows of all 15 period pairs, and rows 42 and 43; hidden rows add 0. The
    ''' weekly memo block and the rows from 時数表位置 lie outside this sum, which is why
    ''' ArrangeKomaHeight adds space freed there to MAX_HEIGHT rather than lowering H.
    ''' </summary>
    Public Function HyoHeight() As Single
        Dim ret As Single = 0.0F

        With _xls
            ret = ret + .Cell(clsUtil.ExlR1C1ToA1(行事位置, 1)).RowHeight

            For i = 0 To コマ位置.Length - 1
                ret = ret + .Cell(clsUtil.ExlR1C1ToA1(コマ位置(i), 1)).RowHeight + .Cell(clsUtil.ExlR1C1ToA1(コマ位置(i) + 1, 1)).RowHeight
            Next

            ret = ret + .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, 1)).RowHeight + .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置 + 1, 1)).RowHeight

        End With

        Return ret

    End Function


    ''' <summary>
    ''' Deletes the hidden period rows and row 11 so they take no space, then sets the print range.
    ''' MEMO tracks where the last printed row ends up after the deletions. TATE is the far column:
    ''' 66, or 88 with a Saturday or Sunday column.
    ''' </summary>
    Public Sub SetPrintArea1()
        Dim C As Integer
        Dim MEMO As Integer = メモ行位置
        Dim TATE As Integer = 66

        With _xls

            ' When the weekly memo block is hidden, the range stops above it: three rows up in
            ' PrintNum.One, two rows up in the other form.
            If _SAVE.MemoKbn = 1 Then
                If m_intPrintNum = PrintNum.One Then

                    MEMO = メモ行位置 - 3

                Else

                    If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                        MEMO = メモ行位置 - 2

                    Else
                        MEMO = メモ行位置 - 2

                    End If

                End If

            End If

            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                TATE = TATE + 22
            End If


            ' Walks rows 41 down to 12, so each deletion shifts only rows already checked.
            ' RowDelete receives C - 1 for the row checked as C through ExlR1C1ToA1, and every
            ' deletion moves the stop row up by one.
            For C = コマ位置(コマ位置.Length - 1) + 1 To コマ位置(0) Step -1

                If .Cell(clsUtil.ExlR1C1ToA1(C, 1)).RowHeight = 0 Then
                    .RowDelete(C - 1, 1)

                    MEMO = MEMO - 1

                End If

            Next

            ' Row 11 is checked after the period rows and lies above all of them, so the earlier
            ' deletions do not move it.
            If .Cell(clsUtil.ExlR1C1ToA1(行事位置, 1)).RowHeight = 0 Then
                .RowDelete(行事位置 - 1, 1)
                MEMO = MEMO - 1
            End If

            ' For example, PrintNum.One weekday with MemoKbn 1 starts MEMO at 56. Five hidden
            ' period pairs (10 rows) plus a hidden row 11 bring it to 45, so the range ends at row
            ' 44 and column 66.
            .PrintArea(0, 0, TATE, MEMO - 1)

        End With

    End Sub

    ''' <summary>
    ''' Deletes the rows that SetJisuuHyo2 zeroed, from 科目行位置 + 40 up to 科目行位置, bottom-up for the
    ''' same reason as in SetPrintArea1.
    ''' </summary>
    Public Sub SetPrintArea2()
        Dim C As Integer
        Dim MEMO As Integer = メモ行位置
        Dim TATE As Integer = 0

        With _xls

            ' In the other form 科目行位置 is 12, so rows 52 down to 12 are checked.
            For C = 科目行位置 + 40 To 科目行位置 Step -1

                If .Cell(clsUtil.ExlR1C1ToA1(C, 1)).RowHeight = 0 Then
                    .RowDelete(C - 1, 1)
                    MEMO = MEMO - 1
                    TATE = TATE + 1
                End If
            Next

            ' The print range here is fixed and does not depend on how many rows were deleted.
            .PrintArea(0, 0, 73, 50)

        End With


    End Sub


    ''' <summary>
    ''' 週案に文を作成する
    ''' </summary>
    ''' <param name="prmMonday"></param>
    ''' <remarks></remarks>
    Public Sub MakeupSyuuan(ByVal prmMonday As DateTime)

        ' Period names and titles are written first. The loop below then fills one 12-column block
        ' per day, starting at コマ内容位置, and skips any period whose row UnvisibleRow set to 0.
        SetKomaName(prmMonday)

        Dim TARGET As TC_YOTEI
        Dim SYU As JD_SYUUAN, SYN As JD_SYUUAN, MEMO As JD_SYUUAN_MEMO
        Dim iRow As Integer
        Dim DAY As DateTime = prmMonday
        ' Number of day blocks: 5, 6 with either weekend day, or 7 with both.
        Dim NICHI As Integer = 5

        Dim INFO As Boolean()

        If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then
            NICHI = 7
        Else
            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                NICHI = 6
            End If
        End If


        Dim iCol As Integer = コマ内容位置


        With _xls

            For i As Integer = 1 To NICHI

                ' With six blocks and only Sunday selected, the sixth pass skips Saturday: after
                ' Friday DAY has reached Saturday, so it is moved one more day on.
                If NICHI = 6 AndAlso i = 6 AndAlso PRINT_DEFAULT.日曜 Then
                    DAY = DAY.AddDays(1)
                End If

                ' Row 10 is the date header. ddd gives the short day name of the current culture.
                .Cell(clsUtil.ExlR1C1ToA1(10, iCol)).Value = DAY.ToString("M月d日(ddd)")


                ' When no TC_YOTEI entry is found (TeacherId is empty), weekdays get the header
                ' colour. With an entry, KyujitsuFlg 0 decides. Weekend days without an entry stay
                ' uncoloured.
                TARGET = ComDB.DBGlobal.G_TC.L_TC_YOTEI.FindData(DAY.ToString("yyyyMMdd"))
                If String.IsNullOrEmpty(TARGET.TeacherId) Then
                    If DAY.DayOfWeek <> DayOfWeek.Saturday AndAlso DAY.DayOfWeek <> DayOfWeek.Sunday Then
                        .Cell(clsUtil.ExlR1C1ToA1(10, iCol)).Attr.BackColor = CType(1879048201, xlColor)
                    End If
                Else
                    If TARGET.KyujitsuFlg = 0 Then
                        .Cell(clsUtil.ExlR1C1ToA1(10, iCol)).Attr.BackColor = CType(1879048201, xlColor)
                    End If
                End If

                ' The event text for the day goes into row 11 and uses the printing font size set
                ' for the sheet.
                .Cell(clsUtil.ExlR1C1ToA1(行事位置, iCol)).Value = TARGET.Yotei
                .Cell(clsUtil.ExlR1C1ToA1(行事位置, iCol)).Attr.FontPoint = PRINT_DEFAULT.週案フォントサイズ


                ' The index j selects both the period number and its row pair, so CS.clsCst.コマ番号
                ' and コマ位置 must stay in step.
                For j As Integer = 0 To CS.clsCst.コマ番号.Length() - 1

                    iRow = コマ位置(j)
                    'ミニコマ不要タイプ対応で追加
                    If .Cell(clsUtil.ExlR1C1ToA1(iRow, iCol)).RowHeight = 0 Then Continue For
                    ''↑の「Continue For」は、この「For j As Integer = 0 To CS.clsCst.コマ番号.Length() - 1」に対して

                    SYU = P_CL.L_JD_SYUUAN.FindData(_YJ, DAY.ToString("yyyyMMdd"), CS.clsCst.コマ番号(j))

                    '第七時限文字色変更　2022/2/1
                    If ComShare.GL.clsGlobal.G_ColorSeventhPeriod AndAlso SYU.intTime = 7 Then
                        ' The colour applies to the content row across the day's 12 columns, and
                        ' only when the global switch is on and intTime is 7.
                        .Cell(clsUtil.ExlR1C1ToA1(iRow + 1, iCol, iRow + 1, iCol + 11)).Attr.FontColor = CType(1879048202, xlColor)
                    End If

                    '教科情報修正の背景色
                    '1:印刷する時、色付け無のチェックがあるか
                    '2:必須、伝言 等に変更があった場合、背景色。セル単位
                    '3:校時の変更がある場合はコマ単位

                    INFO = {False, False}

                    ' Runs only for _YJ 1 with 色分け on. The _YJ 0 record for the same date and time
                    ' is compared by CheckYojitu; INFO(0) colours the name row and INFO(1) the
                    ' content row across the block.
                    If _YJ = 1 AndAlso PRINT_DEFAULT.色分け Then
                        '必須、伝言 等に変更があった場合、背景色。セル単位

                        SYN = P_CL.L_JD_SYUUAN.FindData(0, SYU.datDate, SYU.intTime)

                        INFO = SYU.CheckYojitu(SYN)

                        If INFO(0) Then .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, iCol, iRow + 0, iCol + 11)).Attr.BackColor = CType(1879048214, xlColor)
                        If INFO(1) Then .Cell(clsUtil.ExlR1C1ToA1(iRow + 1, iCol, iRow + 1, iCol + 11)).Attr.BackColor = CType(1879048214, xlColor)

                    End If

                    '科目区分等にかかわらず、科目マスタにない場合（長期）

                    If SYU.Modules.HaveKamoku() = False Then

                        ' Without a subject, both rows are merged across the block and
                        ' SetKamokuInfo is not called, so the cells stay empty.
                        .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, iCol, iRow + 0, iCol + 11)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(iRow + 1, iCol, iRow + 1, iCol + 11)).Attr.MergeCells = True

                    Else

                        ' Modules get their own column blocks for a teacher of the 法人 kind, for
                        ' SenkaFlag 1, or when the first module's SubjectCd is 99. Every other
                        ' case uses the fixed BUNKATU pieces below.
                        If (ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.法人.ToID() OrElse _
                            SYU.SenkaFlag = 1) OrElse _
                            (SYU.Modules(0).SubjectCd = 99) Then


                            Dim kCol As Integer = iCol
                            Dim MINUTES As Integer = 0

                            ' Splits the 12 columns evenly: one module gets a 12-wide block, two
                            ' get 6 each, three get 4 each. Only counts of one to three set a
                            ' width here; any other count leaves MINUTES at 0.
                            Select Case SYU.Modules.Count - 1
                                Case 0
                                    MINUTES = 12
                                Case 1
                                    MINUTES = 6
                                Case 2
                                    MINUTES = 4
                            End Select

                            For Each MDL As JD_MODULE In SYU.Modules

                                If PRINT_DEFAULT.配当分数 AndAlso MDL.SubjectSeqNo <> 0 Then

                                    ' With 配当分数 on and a subject set, the name row splits in
                                    ' halves: the left half holds the subject and the right half
                                    ' the minutes text. For example, MINUTES 6 at kCol 8 merges
                                    ' columns 8–10 and 11–13; MINUTES / 2 is exact for 12, 6 and
                                    ' 4.
                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, kCol, iRow + 0, (kCol + MINUTES / 2 - 1))).Attr.MergeCells = True
                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, (kCol + MINUTES / 2), iRow + 0, kCol + MINUTES - 1)).Attr.MergeCells = True

                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, (kCol + MINUTES / 2))).Value = CStr(MDL.Minutes) & "分"

                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, (kCol + MINUTES / 2))).Attr.HorizontalAlignment = 6 + 16
                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, (kCol + MINUTES / 2))).Attr.VerticalAlignment = 2
                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, (kCol + MINUTES / 2))).Attr.ShrinkToFit = True

                                Else

                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, kCol, iRow + 0, (kCol + MINUTES - 1))).Attr.MergeCells = True

                                End If

                                ' The content row is merged over the module's whole block, so each
                                ' module gets its own text cell.
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 1, kCol, iRow + 1, kCol + MINUTES - 1)).Attr.MergeCells = True

                                'チームティーチング利用
                                SetKamokuInfo(iRow, kCol, SYU, MDL)

                                ' Moves on to the next module's block; three modules at iCol 8
                                ' start at columns 8, 12 and 16.
                                kCol = kCol + MINUTES

                            Next

                        Else

                            ' Start and end columns of the name-row pieces. With 配当分数 there are
                            ' three 4-wide pieces (subject, class, minutes); otherwise there are
                            ' two 6-wide pieces (subject, class). Even indexes are starts, and the
                            ' next odd index is the matching end.
                            Dim BUNKATU() As Integer = Nothing

                            If PRINT_DEFAULT.配当分数 Then

                                BUNKATU = New Integer() {iCol, iCol + 3, iCol + 4, iCol + 7, iCol + 8, iCol + 11}

                            Else

                                BUNKATU = New Integer() {iCol, iCol + 5, iCol + 6, iCol + 11}


                            End If


                            ' Each piece is merged and set to shrink its text, so longer values
                            ' stay inside the piece.
                            For k As Integer = 0 To BUNKATU.Length - 1 Step 2

                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(k), iRow + 0, BUNKATU(k + 1))).Attr.MergeCells = True
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(k))).Attr.HorizontalAlignment = 6 + 16
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(k))).Attr.VerticalAlignment = 2
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(k))).Attr.ShrinkToFit = True

                            Next

                            .Cell(clsUtil.ExlR1C1ToA1(iRow + 1, iCol, iRow + 1, iCol + 11)).Attr.MergeCells = True

                            ' The subject goes into the first piece, and the content text into the
                            ' merged row below.
                            SetKamokuInfo(iRow, BUNKATU(0), SYU, SYU.Modules(0))

                            '２限以降
                            If SYU.Modules.Count = 1 Then
                                ' The second piece depends on the modules. A single module with
                                ' SubjectSeqNo above 0 shows SUBMST.Nen, a hyphen and SUBMST.Kumi;
                                ' for example, 3 and 2 give 3-2. Several modules show 合同. A single
                                ' module with SubjectSeqNo of 0 or less leaves the piece blank.
                                If SYU.Modules(0).SubjectSeqNo > 0 Then     '科目無し、特調ではない場合
                                    Dim SUBMST As JD_MSUBJECT_MASTER = P_CL.L_JD_MSUBJECT_MASTER.FindData(-1, SYU.Modules(0).SubjectSeqNo)
                                    .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(2))).Value = SUBMST.Nen.ToString & "-" & SUBMST.Kumi
                                End If
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(2))).Value = "合同"
                            End If

                            ' BUNKATU(4) exists only in the six-entry array, and the same flag
                            ' guards this line.
                            If PRINT_DEFAULT.配当分数 Then
                                .Cell(clsUtil.ExlR1C1ToA1(iRow + 0, BUNKATU(4))).Value = CStr(SYU.Modules(0).Minutes) & "分"
                            End If

                        End If

                    End If

                Next

                '初期表示　メモ
                If _SAVE.MemoKbn = 1 Then

                    ' The per-day memo goes into row 42 of this day's block. YMemo is used for _YJ
                    ' 0 and JMemo otherwise.
                    MEMO = P_CL.L_JD_SYUUAN_MEMO.FindData(DAY.ToString("yyyyMMdd"))
                    _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, iCol)).Attr.FontPoint = PRINT_DEFAULT.メモフォントサイズ

                    If _YJ = 0 Then
                        .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, iCol)).Value = MEMO.YMemo
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, iCol)).Value = MEMO.JMemo
                    End If

                End If


                ' Advances to the next 12-column block and the next date.
                iCol = iCol + 12
                DAY = DAY.AddDays(1)

            Next

        End With

        ' With MemoKbn 0 the single weekly memo is written instead of per-day memos. Other values
        ' other than 1 write neither.
        If _SAVE.MemoKbn = 0 Then
            SetMemo(prmMonday, False)
        End If
    End Sub

    ''' <summary>
    ''' Writes one module's subject name into the cell at (prmRow, prmCol) and builds the text for
    ''' the cell below. The text chains the unit name, the module comment when めあて is on, and the
    ''' option items when オプション出力 is on, with vbCrLf between parts.
    ''' </summary>
    Private Sub SetKamokuInfo(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal SYU As JD_SYUUAN, ByVal MDL As JD_MODULE)

        Dim Master As TC_KYOUKASHO_TANGEN
        Dim frm As String = String.Empty
        Dim sbj As Integer
        Dim KMK As JD_MSUBJECT
        Dim kamoku As SY_KAMOKU
        Dim i As Integer

        With _xls

            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 0, prmCol)).Attr.HorizontalAlignment = 6 + 16      '左右中央/上下中央
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 0, prmCol)).Attr.VerticalAlignment = 2

            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.ShrinkToFit = True

            ' The name is written only when SubjectSeqNo is not 0; otherwise the name cell stays
            ' empty and only the text below is filled.
            If MDL.SubjectSeqNo <> 0 Then

                ' The name comes from one of three lookups. A 法人 teacher or SenkaFlag 1 uses
                ' L_JD_MSUBJECT.FindDataEx with G_Nen. A school teacher with SubjectCd 99 uses
                ' L_JD_MSUBJECT.Pickup. Any other case uses L_SY_KAMOKU by SubjectCd.
                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.法人.ToID() OrElse SYU.SenkaFlag = 1 Then
                    '法人の先生
                    KMK = P_CL.L_JD_MSUBJECT.FindDataEx(ComShare.GL.clsGlobal.G_Nen, MDL.SubjectSeqNo)

                    .Cell(clsUtil.ExlR1C1ToA1(prmRow + 0, prmCol)).Value = KMK.SubjectNm
                Else
                    '学校の先生
                    If MDL.SubjectCd = 99 Then
                        '特調
                        KMK = P_CL.L_JD_MSUBJECT.Pickup(MDL.SubjectSeqNo)
                        .Cell(clsUtil.ExlR1C1ToA1(prmRow + 0, prmCol)).Value = KMK.SubjectNm
                    Else
                        kamoku = ComDB.DBGlobal.G_SY.L_SY_KAMOKU.FindData(MDL.SubjectCd)
                        .Cell(clsUtil.ExlR1C1ToA1(prmRow + 0, prmCol)).Value = kamoku.SubjectNm
                    End If
                End If
            End If

            frm = String.Empty

            ' The text branches: a 法人 teacher or SenkaFlag 1 uses this module alone; a
            ' single-module school case comes next; several modules are combined into one text
            ' after that.
            If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.法人.ToID() OrElse SYU.SenkaFlag = 1 Then

                sbj = MDL.SubjectSeqNo

                ' A school teacher who reaches this branch through SenkaFlag 1 looks units up by
                ' the number that clsUtil.科目連番変換 returns. A 法人 teacher uses SubjectSeqNo as it is.
                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.学校.ToID() Then
                    sbj = clsUtil.科目連番変換(MDL.SubjectCd, MDL.SubjectSeqNo, 1)
                End If

                ' Master is used only for its Nen, which the option item lookups below need.
                Master = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(MDL.TangenCd, MDL.BunkatuNo, sbj)

                If String.IsNullOrEmpty(MDL.TangenCd) = False Then
                    frm = frm & SyuuanSpread.GetTangenName(P_TCN, MDL)
                End If

                ' The comment is added on a new line only when text already exists, so no text
                ' ever starts with a line break.
                If PRINT_DEFAULT.めあて Then

                    If String.IsNullOrEmpty(MDL.Comment) = False Then

                        If String.IsNullOrEmpty(frm) = False Then
                            frm = frm & vbCrLf
                        End If

                        frm = frm & MDL.Comment
                    End If

                End If

                ' A line break goes before the list whenever frm already has text. Type 0 lists
                ' names from L_TC_BUNRUI_KOMOKU, and any other type lists short names from
                ' L_SY_DOTOKU_NAIYO_KOMOKU. Items are joined by commas with none before the first;
                ' for example, items A and B give "A,B".
                If PRINT_DEFAULT.オプション出力 Then

                    If String.IsNullOrEmpty(frm) = False Then
                        frm = frm & vbCrLf
                    End If

                    If PRINT_DEFAULT.オプション種類 = 0 Then

                        Dim blnFirst As Boolean = True
                        For Each id As Integer In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(MDL.TangenCd, MDL.BunkatuNo)

                            If blnFirst = False Then
                                frm = frm & ","
                            End If

                            frm = frm & P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(Master.Nen, id).NAME

                            blnFirst = False

                        Next

                    Else

                        Dim blnFirst As Boolean = True

                        For Each id As Integer In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(MDL.TangenCd, MDL.BunkatuNo)

                            If blnFirst = False Then
                                frm = frm & ","
                            End If

                            frm = frm & ComDB.DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(Master.Nen, id).NAME_SHORT

                            blnFirst = False

                        Next

                    End If
                End If


            ElseIf SYU.Modules.Count = 1 Then       '2限以降

                ' Single-module school case: the same chain as above, always using the number that
                ' clsUtil.科目連番変換 returns for a 学校 teacher.
                sbj = MDL.SubjectSeqNo
                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.学校.ToID() Then
                    sbj = clsUtil.科目連番変換(MDL.SubjectCd, MDL.SubjectSeqNo, 1)
                End If

                Master = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(MDL.TangenCd, MDL.BunkatuNo, sbj)

                '範囲
                If String.IsNullOrEmpty(MDL.TangenCd) = False Then

                    frm = frm & SyuuanSpread.GetTangenName(P_TCN, MDL)

                End If

                If PRINT_DEFAULT.めあて Then

                    If String.IsNullOrEmpty(MDL.Comment) = False Then

                        If String.IsNullOrEmpty(frm) = False Then
                            frm = frm & vbCrLf
                        End If

                        frm = frm & MDL.Comment
                    End If

                End If

                If PRINT_DEFAULT.オプション出力 Then

                    If String.IsNullOrEmpty(frm) = False Then
                        frm = frm & vbCrLf
                    End If

                    If PRINT_DEFAULT.オプション種類 = 0 Then

                        Dim blnFirst As Boolean = True
                        For Each id As Integer In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(MDL.TangenCd, MDL.BunkatuNo)

                            If blnFirst = False Then
                                frm = frm & ","
                            End If

                            frm = frm & P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(Master.Nen, id).NAME

                            blnFirst = False

                        Next

                    Else

                        Dim blnFirst As Boolean = True

                        For Each id As Integer In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(MDL.TangenCd, MDL.BunkatuNo)

                            If blnFirst = False Then
                                frm = frm & ","
                            End If

                            frm = frm & ComDB.DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(Master.Nen, id).NAME_SHORT

                            blnFirst = False

                        Next

                    End If
                End If

            Else

                ' Several modules share one text. It starts from SenkaClassName, and each module's
                ' unit, comment and option items follow, each on a new line. Each module does its
                ' own Master lookup, so option names use that module's Nen.
                frm = SYU.Modules.SenkaClassName(P_CL)

                For Each mdl1 As JD_MODULE In SYU.Modules

                    sbj = mdl1.SubjectSeqNo
                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString() = CS.clsCst.先生区分.学校.ToID() Then
                        sbj = clsUtil.科目連番変換(mdl1.SubjectCd, mdl1.SubjectSeqNo, 1)
                    End If

                    Master = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(mdl1.TangenCd, mdl1.BunkatuNo, sbj)

                    If String.IsNullOrEmpty(mdl1.TangenCd) = False Then

                        If String.IsNullOrEmpty(frm) = False Then
                            frm = frm & vbCrLf
                        End If

                        frm = frm & SyuuanSpread.GetTangenName(P_TCN, mdl1)

                    End If

                    If PRINT_DEFAULT.めあて Then

                        If String.IsNullOrEmpty(mdl1.Comment) = False Then

                            If String.IsNullOrEmpty(frm) = False Then
                                frm = frm & vbCrLf
                            End If

                            frm = frm & mdl1.Comment

                        End If

                    End If

                    If PRINT_DEFAULT.オプション出力 Then

                        If String.IsNullOrEmpty(frm) = False Then
                            frm = frm & vbCrLf
                        End If

                        If PRINT_DEFAULT.オプション種類 = 0 Then

                            Dim blnFirst As Boolean = True
                            For Each id As Integer In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(mdl1.TangenCd, mdl1.BunkatuNo)

                                If blnFirst = False Then
                                    frm = frm & ","
                                End If

                                frm = frm & P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(Master.Nen, id).NAME

                                blnFirst = False

                            Next

                        Else

                            Dim blnFirst As Boolean = True
                            For Each id As Integer In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(mdl1.TangenCd, mdl1.BunkatuNo)

                                If blnFirst = False Then
                                    frm = frm & ","
                                End If

                                frm = frm & ComDB.DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(Master.Nen, id).NAME_SHORT

                                blnFirst = False

                            Next

                        End If
                    End If

                Next

            End If

            ' The finished text goes into the content cell, aligned to the top, wrapped and shrunk
            ' to fit, in the sheet font size.
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Value = frm

            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.HorizontalAlignment = 5 + 16      '左右  /上下中央
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.VerticalAlignment = 1
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.ShrinkToFit = True
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.WrapText = True
            .Cell(clsUtil.ExlR1C1ToA1(prmRow + 1, prmCol)).Attr.FontPoint = PRINT_DEFAULT.週案フォントサイズ
        End With

    End Sub

    ''' <summary>
    ''' Writes the row labels. The event title goes into row 11 when 行事 is on. Each period's Name
    ''' goes into column コマ名位置 of its row. The memo title goes beside row 42 when per-day memos are
    ''' printed.
    ''' </summary>
    Private Sub SetKomaName(ByVal Monday As DateTime)

        If PRINT_DEFAULT.行事 Then
            Dim wk As TC_PLANS = P_TCN.L_TC_PLANS.FindData

            _xls.Cell(clsUtil.ExlR1C1ToA1(行事位置, コマ名位置)).Value = wk.GyoujiNm

        End If

        ' Every period from FindList is named, including mini periods that UnvisibleRow hid; their
        ' names sit in rows of height 0.
        For Each JKM As JD_SYUUAN_KOMA In P_CL.L_JD_SYUUAN_KOMA.FindList(Monday.ToString("yyyyMMdd"), _YJ, True)
            Dim i As Integer = clsUtil.IndexOf(JKM.Time, CS.clsCst.コマ番号)
            Dim r As Integer = コマ位置(i)

            _xls.Cell(clsUtil.ExlR1C1ToA1(r, コマ名位置)).Value = JKM.Name

        Next


        ' Uses _SAVE, so UnvisibleRow must have run.
        If _SAVE.MemoKbn = 1 AndAlso PRINT_DEFAULT.メモ Then

            _xls.Cell(clsUtil.ExlR1C1ToA1(日別メモ位置, コマ名位置)).Value = PRINT_DEFAULT.メモタイトル       'メモ

        End If

    End Sub

    ''' <summary>
    ''' Writes the weekly memo and its title. blnJisuu True marks the call for the 時数 page, and
    ''' False the call for the main sheet.
    ''' </summary>
    Public Sub SetMemo(ByVal prmMonday As DateTime, ByVal blnJisuu As Boolean)

        ' Nothing is written when memo printing is off. A 時数 page call is also skipped when
        ' per-day memos (MemoKbn 1) are in use.
        If Not PRINT_DEFAULT.メモ Then Exit Sub
        If _SAVE.MemoKbn = 1 AndAlso blnJisuu Then Exit Sub


        ' For the other form, メモ掲載ページ 0 keeps the memo on the blnJisuu False sheet and 1 on the
        ' blnJisuu True sheet.
        If m_intPrintNum = PrintNum.Two Then
            If blnJisuu Then
                If PRINT_DEFAULT.メモ掲載ページ = 0 Then Exit Sub
            Else
                If PRINT_DEFAULT.メモ掲載ページ = 1 Then Exit Sub
            End If

        End If

        '週案本編　せまいので移行する　2021/12/21
        If blnJisuu Then
            メモ行位置 = 57
            メモ列位置 = 6
            メモタイトル列位置 = 6
        End If

        ' With blnJisuu set, the memo cell has moved to row 57, column 6, with its title at row
        ' 56, column 6; these assignments stay in the fields for later calls. SAVE is keyed by
        ' prmMonday as given, not by the GetMonday value that UnvisibleRow uses.
        Dim SAVE As JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(prmMonday.ToString("yyyyMMdd"))

        If _YJ = 0 Then
            _xls.Cell(clsUtil.ExlR1C1ToA1(メモ行位置, メモ列位置)).Value = SAVE.YMemo
        Else
            _xls.Cell(clsUtil.ExlR1C1ToA1(メモ行位置, メモ列位置)).Value = SAVE.JMemo
        End If

        _xls.Cell(clsUtil.ExlR1C1ToA1(メモ行位置, メモ列位置)).Attr.FontPoint = PRINT_DEFAULT.メモフォントサイズ

        ' The title always goes one row above the memo text, at メモタイトル列位置.
        If m_intPrintNum = PrintNum.Two Then
            _xls.Cell(clsUtil.ExlR1C1ToA1(メモ行位置 - 1, メモタイトル列位置)).Value = PRINT_DEFAULT.メモタイトル    'メモ
        Else

            _xls.Cell(clsUtil.ExlR1C1ToA1(メモ行位置 - 1, メモタイトル列位置)).Value = PRINT_DEFAULT.メモタイトル    'メモ
        End If

    End Sub

#Region "時数表作成１"

    ''' <summary>
    ''' Builds the column-wise hour table for PrintNum.One. There is one column block per subject
    ''' starting at 時数列位置, and subjects with sub-subjects get a group heading plus an extra 合計
    ''' block. A grand total goes at a fixed column chosen by the weekend flags. span is the block
    ''' width, and maxct is the count after which blocks become one column narrower.
    ''' </summary>
    Public Sub SetJisuuHyo1(ByVal prmWeek As TC_PERIOD_WEEK)

        SetJisuuTitle(prmWeek)

        Dim TPRD As TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案時数表()
        ' All figures come from this LIST_JD_SYUUAN_PRINT, built for _YJ, the WeekF to WeekT range
        ' of _WEEK and the first TC_PERIOD entry. prmWeek is used only for the titles.
        Dim PRINT As New LIST_JD_SYUUAN_PRINT(P_CL, _YJ, _WEEK.WeekF, _WEEK.WeekT, P_TCN.L_TC_PERIOD.LIST(0), ComShare.GL.clsGlobal.G_Gaki, TPRD.マイナス表示, F_Syuuan2021.G_標準１時数の分数)

        Dim col As Integer = 時数列位置

        Dim cnt As Integer = 0      '科目の件数
        Dim span As Integer = 3
        Dim maxct As Integer = 12

        ' More than 20 subjects give span 3 and maxct 12 with both weekend days, span 3 and maxct
        ' 6 with one, and span 2 and maxct 26 with none. Twenty or fewer give span 4 and maxct 12,
        ' span 3 and maxct 21, or span 3 and maxct 12.
        If P_CL.L_JD_MSUBJECT.GetKamokuCount() > 20 Then

            If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then
                span = 3
            Else
                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                    maxct = 6
                Else
                    maxct = 26
                    span = 2
                End If
            End If

        Else

            If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then
                span = 4
            Else
                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                    maxct = 21
                End If
            End If
        End If

        With _xls

            For Each SUB1 As JD_MSUBJECT In P_CL.L_JD_MSUBJECT.LIST

                If SUB1.GetSubKamokuCount > 0 Then

                    Dim col1 As Integer = col

                    For Each SUB2 As JD_MSUBJECT In SUB1.SubKamoku

                        ' The sub-subject name occupies rows 科目行位置 + 1 and + 2 of its block; the
                        ' top row stays free for the group heading.
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col, 科目行位置 + 2, col + span - 1)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Value = SUB2.SubjectNm
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Attr.HorizontalAlignment = 22
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Attr.Orientation = 101

                        SetKamokuFontSize(col, 科目行位置 + 1, col, SUB2.SubjectNm)

                        SetJisuuValue1(PRINT, col, span, SUB2, JD_SYUUAN_PRINT.Enum行種別.科目)

                        cnt = cnt + 1
                        col = col + span

                        ' cnt rises by one per block, so this equality holds once and the
                        ' narrowing happens only once. For example, span 3 and maxct 12 give
                        ' 3-wide blocks for the first 12 and 2-wide blocks after. Group total
                        ' blocks count toward cnt too.
                        If maxct = cnt Then
                            span = span - 1
                        End If


                    Next

                    ' The 合計 block closes the group and gets the group's total figures through
                    ' FindKyokaGokei.
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col, 科目行位置 + 2, col + span - 1)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Value = "合計"
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Attr.HorizontalAlignment = 22
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 1, col)).Attr.Orientation = 101      '縦書き

                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col1, 科目行位置, (col + span - 1))).Attr.LineBottom(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, xlColor))
                    SetJisuuValue1(PRINT, col, span, SUB1, JD_SYUUAN_PRINT.Enum行種別.教科計)

                    cnt = cnt + 1
                    col = col + span

                    ' The group heading is merged from the first sub block to the end of the 合計
                    ' block, so it is written only after col has moved past that block.
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col1, 科目行位置, col - 1)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col1)).Value = SUB1.SubjectNm
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col1)).Attr.HorizontalAlignment = 22
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col1)).Attr.Orientation = 100

                    If maxct = cnt Then
                        span = span - 1
                    End If

                Else

                    ' A subject without sub-subjects fills all three heading rows of its block.
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col, 科目行位置 + 2, col + span - 1)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col)).Value = SUB1.SubjectNm
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col)).Attr.HorizontalAlignment = 22
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置, col)).Attr.Orientation = 101      '縦書き
                    SetKamokuFontSize(col, 科目行位置, col, SUB1.SubjectNm)

                    SetJisuuValue1(PRINT, col, span, SUB1, JD_SYUUAN_PRINT.Enum行種別.科目)

                    cnt = cnt + 1
                    col = col + span

                    If maxct = cnt Then
                        span = span - 1
                    End If

                End If

            Next

        End With

        ' The grand total goes at fixed columns that match the template's width: 86 with both
        ' weekend days, 74 with one, and 65 with none.
        If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then
            SetJisuuValue1(PRINT, 86, 4, Nothing, JD_SYUUAN_PRINT.Enum行種別.合計)
        Else
            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                SetJisuuValue1(PRINT, 74, 4, Nothing, JD_SYUUAN_PRINT.Enum行種別.合計)
            Else
                SetJisuuValue1(PRINT, 65, 3, Nothing, JD_SYUUAN_PRINT.Enum行種別.合計)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the row labels of the hour table in column コマ名位置. The label wording depends on the
    ''' first plan's Jisu mode, and a plan list with no entries gives the 年間 wording.
    ''' </summary>
    Private Sub SetJisuuTitle(ByVal prmWeek As TC_PERIOD_WEEK)

        With _xls

            If P_TCN.L_TC_PLANS.LIST.Count > 0 Then

                ' Nenkan and Nenkan_Gakki_Getsu share the 年間 label. Any mode not listed here
                ' leaves the cell unchanged.
                Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                    Case enmJisuuSindan.Nenkan, enmJisuuSindan.Nenkan_Gakki_Getsu
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置, コマ名位置)).Value = "【年間】"
                    Case enmJisuuSindan.Nenkan_Gakki
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置, コマ名位置)).Value = "【学期】"
                    Case enmJisuuSindan.Nenkan_Gakki_Gestu_Week
                        .Cell(clsUtil.ExlR1C1ToA1(科目行位置, コマ名位置)).Value = "【月】"
                End Select

            Else
                .Cell(clsUtil.ExlR1C1ToA1(科目行位置, コマ名位置)).Value = "【年間】"
            End If

            If P_TCN.L_TC_PLANS.LIST.Count > 0 AndAlso P_TCN.L_TC_PLANS.LIST(0).Jisu = enmJisuuSindan.Nenkan_Gakki_Gestu_Week Then
                ' In the monthly mode, a week that crosses a month boundary names its start month.
                ' For example, WeekF month 04 and WeekT month 05 give 4月, a line break and 累計;
                ' CInt drops the leading zero.
                If prmWeek.WeekF.Substring(4, 2) <> prmWeek.WeekT.Substring(4, 2) Then
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 5, コマ名位置)).Value = CInt(prmWeek.WeekF.Substring(4, 2)).ToString() & "月" & vbCrLf & "累計"
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 5, コマ名位置)).Value = "累計"
                End If
            Else
                .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 5, コマ名位置)).Value = "累計"
            End If

            ' This flag also decides, in SetJisuuValue1, whether the band holds remaining hours or
            ' the achievement value.
            If F_SyuuanPrint2021.PRINT_DEFAULT.残時数_達成率 = 0 Then
                .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, コマ名位置)).Value = "残時数"
            Else
                .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, コマ名位置)).Value = "達成率"
            End If

            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 7, コマ名位置)).Value = "標準時数"

        End With

    End Sub

    ''' <summary>
    ''' Shrinks subject heading text. Both callers pass the column number as intCount, so the limits
    ''' 6 and 12 are compared with column numbers. Names of two characters or fewer keep the
    ''' template font.
    ''' </summary>
    Private Sub SetKamokuFontSize(ByVal intCount As Integer, ByVal intRow As Integer, ByVal intCol As Integer, ByVal strSubjectNm As String)

        With _xls

            ' Sub-subject row: with both weekend days, a column above 12 or a name longer than 4
            ' characters gives 9, and both together give 6. With one weekend day the trigger is a
            ' column above 6 or a long name.
            If intRow <> 科目行位置 Then

                If strSubjectNm.Length > 2 Then

                    If PRINT_DEFAULT.土曜 AndAlso PRINT_DEFAULT.日曜 Then

                        If intCount > 12 OrElse strSubjectNm.Length > 4 Then

                            If intCount > 12 AndAlso strSubjectNm.Length > 4 Then
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 6
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 9
                            End If

                        End If
                    Else
                        If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                            If intCount > 6 OrElse strSubjectNm.Length > 4 Then

                                If intCount > 12 AndAlso strSubjectNm.Length > 4 Then
                                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 6
                                Else
                                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 9
                                End If

                            End If

                        Else
                            ' With no weekend column, a sub-subject name longer than 4 characters
                            ' gets size 4 and a shorter one gets 7.
                            If strSubjectNm.Length > 4 Then
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 4
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 7.0
                            End If
                        End If

                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.VerticalAlignment = 1

                End If

            Else

                ' Top-level row: with a weekend column, names beyond column 6 get size 9; without
                ' one, names beyond column 12 get size 7.
                If strSubjectNm.Length > 2 Then

                    If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                        If intCount > 6 Then
                            .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 9
                        End If

                    Else
                        If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                            If intCount > 12 Then
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 9
                            End If

                        Else

                            If intCount > 12 Then
                                .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = 7.0
                            End If
                        End If

                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.VerticalAlignment = 1
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Fills one block's four two-row bands: this week's figure, the cumulative figure, the
    ''' standard figure, and then either the remaining figure or the achievement value. A box is
    ''' drawn around all eleven rows.
    ''' </summary>
    Private Sub SetJisuuValue1(ByVal PRINT As LIST_JD_SYUUAN_PRINT, ByVal intCol As Integer, ByVal intSpan As Integer, ByVal prmKMK As JD_MSUBJECT, ByVal prmType As JD_SYUUAN_PRINT.Enum行種別)

        Dim TOTAL As JD_SYUUAN_PRINT = Nothing
        Dim subjcd As Integer = 0
        Dim paku As JISUU_STRING.Enum算出単位

        ' PRINT_DEFAULT.時数単位 0 formats figures in the 授業 unit, and any other value in the 時数 unit.
        If PRINT_DEFAULT.時数単位 = 0 Then
            paku = JISUU_STRING.Enum算出単位.授業
        Else
            paku = JISUU_STRING.Enum算出単位.時数
        End If

        ' The grand total passes Nothing, so subjcd stays 0 and FindAllTotal ignores it.
        If prmKMK IsNot Nothing Then
            subjcd = clsUtil.科目連番変換(prmKMK.SubjectCd, prmKMK.SubjectSeqNo, prmKMK.BaseFlg)
        End If

        ' A subject row with KeiHyojiFlg 0 uses its own figures, and any other flag uses
        ' FindSyukei. This branch needs prmKMK to be set.
        If prmType = JD_SYUUAN_PRINT.Enum行種別.科目 Then
            If prmKMK.KeiHyojiFlg = 0 Then
                TOTAL = PRINT.FindData(subjcd)
            Else
                TOTAL = PRINT.FindSyukei(subjcd)
            End If

        ElseIf prmType = JD_SYUUAN_PRINT.Enum行種別.教科計 Then

            TOTAL = PRINT.FindKyokaGokei(subjcd)

        Else

            TOTAL = PRINT.FindAllTotal

        End If

        Dim STR As JISUU_STRING = Nothing

        With _xls
            ' The first band shows SBudget for _YJ 0 and SResult otherwise.
            If _YJ = 0 Then

                STR = New JISUU_STRING(TOTAL.SBudget, F_Syuuan2021.G_標準１時数の分数, paku)
            Else
                STR = New JISUU_STRING(TOTAL.SResult, F_Syuuan2021.G_標準１時数の分数, paku)
            End If

            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 3, intCol, 科目行位置 + 4, intCol + intSpan - 1)).Attr.MergeCells = True
            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 3, intCol)).Value = STR.OneLine

            ' Nenkan and Nenkan_Gakki_Getsu read the N figures, Nenkan_Gakki the G figures, and
            ' any other mode the M figures. With no plan, the N figures are used.
            If P_TCN.L_TC_PLANS.LIST.Count > 0 Then

                Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                    Case enmJisuuSindan.Nenkan, enmJisuuSindan.Nenkan_Gakki_Getsu
                        STR = New JISUU_STRING(TOTAL.NRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                    Case enmJisuuSindan.Nenkan_Gakki
                        STR = New JISUU_STRING(TOTAL.GRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                    Case Else
                        STR = New JISUU_STRING(TOTAL.MRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                End Select
            Else
                STR = New JISUU_STRING(TOTAL.NRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
            End If

            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 5, intCol, 科目行位置 + 6, intCol + intSpan - 1)).Attr.MergeCells = True
            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 5, intCol)).Value = STR.OneLine

            If P_TCN.L_TC_PLANS.LIST.Count > 0 Then
                Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                    Case enmJisuuSindan.Nenkan, enmJisuuSindan.Nenkan_Gakki_Getsu
                        STR = New JISUU_STRING(TOTAL.NHyojun, F_Syuuan2021.G_標準１時数の分数, paku)
                    Case enmJisuuSindan.Nenkan_Gakki
                        STR = New JISUU_STRING(TOTAL.GHyojun, F_Syuuan2021.G_標準１時数の分数, paku)
                    Case Else
                        STR = New JISUU_STRING(TOTAL.MHyojun, F_Syuuan2021.G_標準１時数の分数, paku)
                End Select
            Else
                STR = New JISUU_STRING(TOTAL.NHyojun, F_Syuuan2021.G_標準１時数の分数, paku)
            End If

            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 7, intCol, 科目行位置 + 8, intCol + intSpan - 1)).Attr.MergeCells = True
            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 7, intCol)).Value = STR.OneLine

            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol, 科目行位置 + 10, intCol + intSpan - 1)).Attr.MergeCells = True


            ' Remaining figures go through JISUU_STRING like the other bands. Achievement values
            ' are written as they come from TOTAL.
            If F_SyuuanPrint2021.PRINT_DEFAULT.残時数_達成率 = 0 Then

                If P_TCN.L_TC_PLANS.LIST.Count > 0 Then

                    Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                        Case enmJisuuSindan.Nenkan, enmJisuuSindan.Nenkan_Gakki_Getsu
                            STR = New JISUU_STRING(TOTAL.NZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                        Case enmJisuuSindan.Nenkan_Gakki
                            STR = New JISUU_STRING(TOTAL.GZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                        Case Else
                            STR = New JISUU_STRING(TOTAL.MZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                    End Select
                Else
                    STR = New JISUU_STRING(TOTAL.NZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                End If

                .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol)).Value = STR.OneLine
            Else

                ' The achievement band follows the same mode choice as the bands above.
                .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol, 科目行位置 + 10, intCol + intSpan - 1)).Attr.MergeCells = True

                If P_TCN.L_TC_PLANS.LIST.Count > 0 Then

                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol, 科目行位置 + 10, intCol + intSpan - 1)).Attr.MergeCells = True
                    Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                        Case enmJisuuSindan.Nenkan, enmJisuuSindan.Nenkan_Gakki_Getsu
                            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol)).Value = TOTAL.NTassei
                        Case enmJisuuSindan.Nenkan_Gakki
                            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol)).Value = TOTAL.GTassei
                        Case Else
                            .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol)).Value = TOTAL.MTassei
                    End Select
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(科目行位置 + 9, intCol)).Value = TOTAL.NTassei
                End If
            End If
            ' The box spans from 科目行位置 to 科目行位置 + 10 across the block width.
            .Cell(clsUtil.ExlR1C1ToA1(科目行位置, intCol, 科目行位置 + 10, intCol + intSpan - 1)).Attr.Box(CType(0, BoxType), CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, xlColor))

        End With

    End Sub

#End Region

#Region "時数表作成２"

    ''' <summary>
    ''' Builds the row-wise hour table for the other form. There is one row per subject from 科目行位置,
    ''' group subjects get a merged heading plus a 合計 row, and a grand total row follows. Unused
    ''' rows down to 科目行位置 + 40 are zeroed so that SetPrintArea2 can delete them.
    ''' </summary>
    Public Sub SetJisuuHyo2(ByVal prmWeek As TC_PERIOD_WEEK)

        If P_TCN.L_TC_PLANS.LIST.Count > 0 AndAlso P_TCN.L_TC_PLANS.LIST(0).Jisu = enmJisuuSindan.Nenkan_Gakki_Gestu_Week Then

            If prmWeek.WeekF.Substring(4, 2) <> prmWeek.WeekT.Substring(4, 2) Then

                ' In the monthly mode, a week crossing two months writes the start month at column
                ' 33, two rows above the table.
                _xls.Cell(clsUtil.ExlR1C1ToA1(科目行位置 - 2, 33)).Value = CInt(prmWeek.WeekF.Substring(4, 2)).ToString() & "月"

            End If

        End If

        Dim row As Integer = 科目行位置
        Dim TPRD As TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案時数表()
        Dim PRINT As New LIST_JD_SYUUAN_PRINT(P_CL, _YJ, _WEEK.WeekF, _WEEK.WeekT, P_TCN.L_TC_PERIOD.LIST(0), ComShare.GL.clsGlobal.G_Gaki, TPRD.マイナス表示, F_Syuuan2021.G_標準１時数の分数)

        With _xls

            For Each SUB1 As JD_MSUBJECT In P_CL.L_JD_MSUBJECT.LIST

                If SUB1.GetSubKamokuCount > 0 Then

                    ' The group name is merged over the sub rows plus the 合計 row, which is
                    ' GetSubKamokuCount + 1 rows, in two columns with a line on the right.
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row + SUB1.GetSubKamokuCount(), 科目列位置 + 1)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row + SUB1.GetSubKamokuCount(), 科目列位置 + 1)).Attr.LineRight(CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, xlColor))

                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Value = SUB1.SubjectNm
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Attr.HorizontalAlignment = 22
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Attr.Orientation = 101

                    For Each SUB2 As JD_MSUBJECT In SUB1.SubKamoku

                        .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2, row, 科目列位置 + 6)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2)).Value = SUB2.SubjectNm
                        .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2)).Attr.HorizontalAlignment = 22
                        ' Each row is shaded across 69 columns, from 科目列位置 to 科目列位置 + 68.
                        .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 68)).Attr.BackColor = CType(1879048201, xlColor)

                        SetJisuuValue2(PRINT, row, SUB2, JD_SYUUAN_PRINT.Enum行種別.科目)

                        row = row + 1

                    Next

                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2, row, 科目列位置 + 6)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2)).Value = "合計"
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置 + 2)).Attr.HorizontalAlignment = 22

                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 68)).Attr.BackColor = CType(1879048201, xlColor)
                    SetJisuuValue2(PRINT, row, SUB1, JD_SYUUAN_PRINT.Enum行種別.教科計)

                    row = row + 1

                Else
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 8)).Attr.MergeCells = True
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Value = SUB1.SubjectNm
                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Attr.HorizontalAlignment = 22


                    .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 68)).Attr.BackColor = CType(1879048201, xlColor)
                    SetJisuuValue2(PRINT, row, SUB1, JD_SYUUAN_PRINT.Enum行種別.科目)
                    row = row + 1

                End If
            Next

            ' The grand total row follows the last subject and is finished with a bottom line.
            .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 8)).Attr.MergeCells = True
            .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置)).Value = "合計"

            .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 68)).Attr.BackColor = CType(1879048201, xlColor)

            If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                SetJisuuValue2(PRINT, row, Nothing, JD_SYUUAN_PRINT.Enum行種別.合計)
            Else

                SetJisuuValue2(PRINT, row, Nothing, JD_SYUUAN_PRINT.Enum行種別.合計)

            End If

            .Cell(clsUtil.ExlR1C1ToA1(row, 科目列位置, row, 科目列位置 + 68)).Attr.LineBottom(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(1879048200, xlColor))
            row = row + 1
            ' Rows after the total, down to 科目行位置 + 40, are zeroed. For example, ten subject rows
            ' from 12 put the total at 22, so rows 23 to 52 are zeroed.
            For i As Integer = row To 科目行位置 + 40
                .Cell(clsUtil.ExlR1C1ToA1(i, 1)).RowHeight = 0

            Next


        End With
    End Sub

    ''' <summary>
    ''' Writes ten figures into one table row, every 6 columns from 科目列位置 + 9 to 科目列位置 + 63. Each
    ''' figure joins the TwoLineU and TwoLineD parts of its JISUU_STRING, and achievement values are
    ''' written as they are.
    ''' </summary>
    Private Sub SetJisuuValue2(ByVal PRINT As LIST_JD_SYUUAN_PRINT, ByVal intRow As Integer, ByVal prmKMK As JD_MSUBJECT, ByVal prmType As JD_SYUUAN_PRINT.Enum行種別)

        Dim paku As JISUU_STRING.Enum算出単位

        ' Unlike SetJisuuValue1, setting 0 uses the 授業分数 unit.
        If PRINT_DEFAULT.時数単位 = 0 Then
            paku = JISUU_STRING.Enum算出単位.授業分数
        Else
            paku = JISUU_STRING.Enum算出単位.時数
        End If

        Dim TOTAL As JD_SYUUAN_PRINT = Nothing
        Dim subjcd As Integer = 0

        If prmKMK IsNot Nothing Then
            subjcd = clsUtil.科目連番変換(prmKMK.SubjectCd, prmKMK.SubjectSeqNo, prmKMK.BaseFlg)
        End If

        If prmType = JD_SYUUAN_PRINT.Enum行種別.科目 Then
            If prmKMK.KeiHyojiFlg = 0 Then
                TOTAL = PRINT.FindData(subjcd)
            Else
                TOTAL = PRINT.FindSyukei(subjcd)
            End If
        ElseIf prmType = JD_SYUUAN_PRINT.Enum行種別.教科計 Then

            TOTAL = PRINT.FindKyokaGokei(subjcd)

        Else

            TOTAL = PRINT.FindAllTotal

        End If

        Dim B_Keikaku As JISUU_STRING = Nothing
        Dim B_Zisshi As JISUU_STRING = Nothing
        Dim B_Sa As JISUU_STRING = Nothing
        Dim _7Ruikei As JISUU_STRING = Nothing
        Dim _7Zansu As JISUU_STRING = Nothing
        Dim _3Ruikei As JISUU_STRING = Nothing
        Dim _1Ruikei As JISUU_STRING = Nothing
        Dim _1Zansu As JISUU_STRING = Nothing

        With _xls

            ' Monthly mode columns: budget, result, result minus budget, then M cumulative, M
            ' remaining, M achievement, G cumulative, N cumulative, N remaining and N achievement.
            If P_TCN.L_TC_PLANS.LIST.Count > 0 AndAlso P_TCN.L_TC_PLANS.LIST(0).Jisu = enmJisuuSindan.Nenkan_Gakki_Gestu_Week Then
                B_Keikaku = New JISUU_STRING(TOTAL.SBudget, F_Syuuan2021.G_標準１時数の分数, paku)
                B_Zisshi = New JISUU_STRING(TOTAL.SResult, F_Syuuan2021.G_標準１時数の分数, paku)
                B_Sa = New JISUU_STRING(TOTAL.SResult - TOTAL.SBudget, F_Syuuan2021.G_標準１時数の分数, paku)
                _7Ruikei = New JISUU_STRING(TOTAL.MRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _7Zansu = New JISUU_STRING(TOTAL.MZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                _3Ruikei = New JISUU_STRING(TOTAL.GRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _1Ruikei = New JISUU_STRING(TOTAL.NRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _1Zansu = New JISUU_STRING(TOTAL.NZansu, F_Syuuan2021.G_標準１時数の分数, paku)

                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 9)).Value = B_Keikaku.TwoLineU & B_Keikaku.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 15)).Value = B_Zisshi.TwoLineU & B_Zisshi.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 21)).Value = B_Sa.TwoLineU & B_Sa.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 27)).Value = _7Ruikei.TwoLineU & _7Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 33)).Value = _7Zansu.TwoLineU & _7Zansu.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 39)).Value = TOTAL.MTassei
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 45)).Value = _3Ruikei.TwoLineU & _3Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 51)).Value = _1Ruikei.TwoLineU & _1Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 57)).Value = _1Zansu.TwoLineU & _1Zansu.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 63)).Value = TOTAL.NTassei

            Else

                ' Other modes' columns: budget, result, difference, M cumulative, G cumulative, G
                ' remaining, G achievement, N cumulative, N remaining and N achievement. Here
                ' _1Zansu holds GZansu and _7Zansu holds NZansu.
                B_Keikaku = New JISUU_STRING(TOTAL.SBudget, F_Syuuan2021.G_標準１時数の分数, paku)
                B_Zisshi = New JISUU_STRING(TOTAL.SResult, F_Syuuan2021.G_標準１時数の分数, paku)
                B_Sa = New JISUU_STRING(TOTAL.SResult - TOTAL.SBudget, F_Syuuan2021.G_標準１時数の分数, paku)
                _7Ruikei = New JISUU_STRING(TOTAL.MRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _3Ruikei = New JISUU_STRING(TOTAL.GRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _1Zansu = New JISUU_STRING(TOTAL.GZansu, F_Syuuan2021.G_標準１時数の分数, paku)
                _1Ruikei = New JISUU_STRING(TOTAL.NRuikei, F_Syuuan2021.G_標準１時数の分数, paku)
                _7Zansu = New JISUU_STRING(TOTAL.NZansu, F_Syuuan2021.G_標準１時数の分数, paku)

                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 9)).Value = B_Keikaku.TwoLineU & B_Keikaku.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 15)).Value = B_Zisshi.TwoLineU & B_Zisshi.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 21)).Value = B_Sa.TwoLineU & B_Sa.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 27)).Value = _7Ruikei.TwoLineU & _7Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 33)).Value = _3Ruikei.TwoLineU & _3Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 39)).Value = _1Zansu.TwoLineU & _1Zansu.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 45)).Value = TOTAL.GTassei
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 51)).Value = _1Ruikei.TwoLineU & _1Ruikei.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 57)).Value = _7Zansu.TwoLineU & _7Zansu.TwoLineD
                .Cell(clsUtil.ExlR1C1ToA1(intRow, 科目列位置 + 63)).Value = TOTAL.NTassei

            End If

        End With

    End Sub


#End Region

    ''' <summary>
    ''' Fills the header cells from the DataRow columns Gaki, Class, WeekNm and WeekDate. The main
    ''' sheet takes TitleS and the 時数 page takes TitleJ. Main-sheet positions move two columns left
    ''' when a weekend column is shown.
    ''' </summary>
    Public Sub SetTitle(ByVal dtRow As System.Data.DataRow, ByVal blnJisuu As Boolean)

        With _xls

            If blnJisuu = False Then
                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then
                    .Cell(clsUtil.ExlR1C1ToA1(3, 4)).Value = dtRow("Gaki").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(5, 4)).Value = dtRow("Class").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 4)).Value = dtRow("WeekNm").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 12)).Value = dtRow("WeekDate").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(9, 4)).Value = dtRow("TitleS").ToString()
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(3, 6)).Value = dtRow("Gaki").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(5, 6)).Value = dtRow("Class").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 6)).Value = dtRow("WeekNm").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 12)).Value = dtRow("WeekDate").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(9, 6)).Value = dtRow("TitleS").ToString()

                End If

            Else

                If PRINT_DEFAULT.土曜 OrElse PRINT_DEFAULT.日曜 Then

                    .Cell(clsUtil.ExlR1C1ToA1(3, 6)).Value = dtRow("Gaki").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(5, 6)).Value = dtRow("Class").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 6)).Value = dtRow("WeekNm").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 14)).Value = dtRow("WeekDate").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(9, 6)).Value = dtRow("TitleJ").ToString()
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(3, 6)).Value = dtRow("Gaki").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(5, 6)).Value = dtRow("Class").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 6)).Value = dtRow("WeekNm").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(7, 14)).Value = dtRow("WeekDate").ToString()
                    .Cell(clsUtil.ExlR1C1ToA1(9, 6)).Value = dtRow("TitleJ").ToString()

                End If
            End If

        End With


    End Sub

End Class
