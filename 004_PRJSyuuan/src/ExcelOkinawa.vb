' Fills a weekly-plan worksheet template through an XlsCreator sheet. The sheet has a title, an
' events band, one block of rows per lesson period for each day, a memo block, and a table of
' lesson-hour totals on the right. While the sheet is filled, the template's fixed row map (コマ位置,
' メモ位置, 行事位置) stays valid because rows are only hidden by setting their height to 0. RemoveRow
' then deletes those rows and shortens _最終行, and CreateJisuu sizes its table from that shortened
' value. UnvisibleRow builds _表示対象 and loads _SAVE, so it must run before ArrangeKomaHeight,
' HyoHeight, MakeupSyuuan and SetMemo. All output choices come from the shared
' F_SyuuanPrint2021.PRINT_DEFAULT settings.
Option Explicit On

Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

Public Class ExcelOkinawa
    ''' <summary>
    ''' Selects which row range GetKomaRow returns for a period block: the name rows, the content
    ''' rows, or the whole block.
    ''' </summary>
    Private Enum Enum行位置
        教科 = 0
        単元めあて = 1
        教科単元 = 2
    End Enum
    Public Property P_TCN As ComTeacher.TCN
    Public Property P_CL As ComClass.CL
    Private WithEvents _app As ComControl.ExcelUtility
    Private _xls As AdvanceSoftware.ExcelCreator.Xls.XlsCreator
    ''' <summary>
    ''' Upper limit for HyoHeight, counted in rows rather than points. ArrangeKomaHeight shrinks
    ''' blocks until the visible row count is at or below it.
    ''' </summary>
    Private MAX_HEIGHT As Integer = 277
    ''' <summary>
    ''' Period numbers whose blocks stay visible, in the order the period lookup returned them. It
    ''' is filled only by UnvisibleRow, so it stays Nothing until then, and every For Each over it
    ''' would throw.
    ''' </summary>
    Private _表示対象 As List(Of Integer)
    ''' <summary>
    ''' First template row of each period block, index-aligned with clsCst.コマ番号 through
    ''' clsUtil.IndexOf. Neighbouring entries differ by 27 (5 name rows + 22 content rows) or 45 (5
    ''' + 40), and 527 + 27 reaches メモ位置 554. This array must therefore change together with the
    ''' template and the row-count fields.
    ''' </summary>
    Private コマ位置 As Integer() = {23, 50, 95, 122, 167, 194, 239, 266, 311, 338, 383, 410, 455, 482, 527}
    ''' <summary>
    ''' Sheet columns that hold the period names for the left and right halves. The first day column
    ''' of each half lies two columns to the right of its name column.
    ''' </summary>
    Private コマ名位置1 As Integer
    Private コマ名位置2 As Integer
    Private ミニコマ内容高さ As Single = 0

    ''' <summary>
    ''' Content rows per small period block. It starts at the template's 22 and is lowered by
    ''' SetMiniKomaHeight. GetKomaRow and HyoHeight then use the reduced value, so a second sheet
    ''' built with the same instance would start from it.
    ''' </summary>
    Private ミニコマ行数 As Integer = 22
    ''' <summary>
    ''' Content rows per normal block and per memo block. HoseiKomaHeight lowers it but stops when
    ''' it equals ミニコマ行数, so it never drops below the small-block count.
    ''' </summary>
    Private 通常コマ行数 As Integer = 40
    Private 教科名行数 As Integer = 5

    ''' <summary>
    ''' First row of the memo block, which spans 5 name rows plus 通常コマ行数 content rows: 554 + 45 - 1
    ''' = 598, the starting _最終行.
    ''' </summary>
    Private メモ位置 As Integer = 554
    Private 行事位置 As Integer = 7
    ''' <summary>
    ''' The events band covers rows 7 to 22, ending just above the first period block at row 23.
    ''' </summary>
    Private 行事行数 As Integer = 16

    ''' <summary>
    ''' First sheet row of the hours table built by CreateJisuu.
    ''' </summary>
    Private 時数表位置 As Integer = 31

    ''' <summary>
    ''' Record-set number passed to the period and lesson lookups. A value of 0 picks YMemo, any
    ''' other value picks JMemo, and 1 enables colour comparison against the set-0 record.
    ''' </summary>
    Private _YJ As Integer = 0
    Private _WEEK As ComTeacher.TC_PERIOD_WEEK
    Private _SAVE As ComClass.JD_SYUUAN_SAVE
    ''' <summary>
    ''' Last used row. It starts at the end of the memo block and RemoveRow lowers it by the number
    ''' of deleted rows; the closing borders and CreateJisuu read the lowered value.
    ''' </summary>
    Private _最終行 As Integer = 598
    ''' <summary>
    ''' Stores the sheet, week and record set, then picks the right-half name column. That column is
    ''' AZ when Saturday or Sunday is printed (the halves get wider) and AN otherwise.
    ''' </summary>
    Public Sub New(ByVal prmXls As AdvanceSoftware.ExcelCreator.Xls.XlsCreator, ByVal prmWeek As ComTeacher.TC_PERIOD_WEEK, ByVal prmYJ As Integer)
        コマ名位置1 = 1
        If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            コマ名位置2 = clsUtil.ExlAToC1("AZ")
        Else
            コマ名位置2 = clsUtil.ExlAToC1("AN")
        End If


        _xls = prmXls
        _WEEK = prmWeek
        _YJ = prmYJ
        With _xls
            ミニコマ内容高さ = .Cell(clsUtil.ExlR1C1ToA1(コマ位置(0) + 1, 1)).RowHeight
        End With
    End Sub
    ''' <summary>
    ''' Writes the left and right header strings into row 1. The right string goes to the start of
    ''' the right half (AZ or AN), matching コマ名位置2.
    ''' </summary>
    Public Sub SetTitle(ByVal dtRow As DataRow)
        With _xls
            If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
                .Cell("A1").Value = dtRow("OKINAWAL").ToString
                .Cell("AZ1").Value = dtRow("OKINAWAR").ToString
            Else
                .Cell("A1").Value = dtRow("OKINAWAL").ToString
                .Cell("AN1").Value = dtRow("OKINAWAR").ToString
            End If
        End With
    End Sub
    Public Sub UnvisibleGyojiYote()
        ' With events off, rows 7 to 22 get height 0; RemoveRow deletes them later.
        If F_SyuuanPrint2021.PRINT_DEFAULT.行事 = False Then
            For i As Integer = 0 To 行事行数 - 1
                _xls.Cell(clsUtil.ExlR1C1ToA1(行事位置 + i, 1)).RowHeight = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' Hides every period block that will not be printed, plus the memo block when memo printing is
    ''' off, and records the periods that remain in _表示対象.
    ''' </summary>
    Public Sub UnvisibleRow(ByVal Monday As Date)
        Dim tmpTimes As List(Of Integer)
        Dim i As Integer
        Dim pos As Integer
        Dim j As Integer
        Dim m As Integer
        ' Loads the save record for the Monday of the week's start date. Its MemoKbn later decides
        ' between per-day memos in MakeupSyuuan and a single week memo in SetMemo.
        _SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(clsUtil.GetMonday(clsUtil.StringToDate(_WEEK.WeekF, "yyyyMMdd")).ToString("yyyyMMdd"))
        If F_SyuuanPrint2021.PRINT_DEFAULT.メモ = False Then
            ' Hides memo rows 554 to 598, the name rows plus the full normal content rows.
            For m = メモ位置 To メモ位置 + 教科名行数 + 通常コマ行数 - 1
                _xls.Cell(clsUtil.ExlR1C1ToA1(m, 1)).RowHeight = 0
            Next
        End If

        _表示対象 = New List(Of Integer)
        tmpTimes = New List(Of Integer)
        ' tmpTimes starts with every period number. Each period that will be shown is removed from
        ' it, so whatever is left afterwards is hidden.
        tmpTimes.AddRange(clsCst.コマ番号)

        ' A recorded normal period is always shown; a small one is shown only when ミニコマ is on.
        ' List.Remove takes out only the first match and does nothing when the number is absent.
        For Each tmKoma As JD_SYUUAN_KOMA In P_CL.L_JD_SYUUAN_KOMA.FindList(Monday.ToString("yyyyMMdd"), _YJ, True)
            If clsUtil.IsMiniKoma(tmKoma.Time) = False Then
                tmpTimes.Remove(tmKoma.Time)
                _表示対象.Add(tmKoma.Time)
            Else
                If F_SyuuanPrint2021.PRINT_DEFAULT.ミニコマ Then
                    tmpTimes.Remove(tmKoma.Time)
                    _表示対象.Add(tmKoma.Time)
                End If
            End If
        Next
        For i = tmpTimes.Count - 1 To 0 Step -1
            pos = clsUtil.IndexOf(tmpTimes(i), clsCst.コマ番号)
            If clsUtil.IsMiniKoma(tmpTimes(i)) = False Then
                ' With the starting counts, a leftover normal block whose entry is 50 hides rows
                ' 50 to 94 (5 + 40 rows). A small block hides 5 + 22 rows instead.
                For j = コマ位置(pos) To コマ位置(pos) + 教科名行数 + 通常コマ行数 - 1
                    _xls.Cell(clsUtil.ExlR1C1ToA1(j, 1)).RowHeight = 0

                Next
            Else
                For j = コマ位置(pos) To コマ位置(pos) + 教科名行数 + ミニコマ行数 - 1
                    _xls.Cell(clsUtil.ExlR1C1ToA1(j, 1)).RowHeight = 0
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Counts the shown periods that are not small, plus one for the memo block when memo printing
    ''' is on, since both use 通常コマ行数.
    ''' </summary>
    Private Function NormalKomaCount() As Integer
        Dim Count As Integer = 0

        For Each Kiji As Integer In _表示対象
            If clsUtil.IsMiniKoma(Kiji) Then
            Else
                Count += 1
            End If
        Next
        If F_SyuuanPrint2021.PRINT_DEFAULT.メモ Then
            Count += 1
        End If
        Return Count
    End Function
    ''' <summary>
    ''' Shrinks the period blocks only when HyoHeight exceeds MAX_HEIGHT. It first lowers normal
    ''' content rows to the small-block count, then small rows down to 8, then normal rows again
    ''' down to the new small count. Each step stops as soon as the height fits.
    ''' </summary>
    Public Sub ArrangeKomaHeight()
        Dim height As Integer = HyoHeight()
        Dim i As Integer
        ' Example: events shown, three normal and two small periods, memo on. The height is 16 +
        ' 3×45 + 2×27 + 45 = 250, which is within 277, so nothing changes.
        If height <= MAX_HEIGHT Then Return
        ' HoseiKomaHeight returns False when normal rows meet the small count, even if the height
        ' fits at that moment, so the small blocks are then shrunk as well.
        If HoseiKomaHeight() Then Return
        If (SetMiniKomaHeight()) Then Return
        ' If small blocks reach 8 rows without fitting, this second call lowers normal rows to 8
        ' as well. If the height still does not fit, the sheet is left taller than MAX_HEIGHT.
        If HoseiKomaHeight() Then Return
        i = 0

    End Sub
    ''' <summary>
    ''' Each pass hides the current last content row of every shown small block, lowers ミニコマ行数 by
    ''' one and rechecks the height. It gives up once the count reaches 8, which from 22 means at
    ''' most 14 passes.
    ''' </summary>
    Private Function SetMiniKomaHeight() As Boolean
        Dim index As Integer
        Dim pos As Integer
        Dim pos2 As Integer
        With _xls
            Do While True
                For index = 0 To _表示対象.Count - 1
                    If clsUtil.IsMiniKoma(_表示対象(index)) Then

                        pos = clsUtil.IndexOf(_表示対象(index), clsCst.コマ番号)
                        pos2 = コマ位置(pos) + 教科名行数 + ミニコマ行数 - 1

                        ' The row is only hidden, not deleted, so コマ位置 stays correct for the fill
                        ' that follows.
                        .Cell(clsUtil.ExlR1C1ToA1(pos2, 1)).RowHeight = 0
                    End If
                Next
                ミニコマ行数 -= 1

                If HyoHeight() <= MAX_HEIGHT Then Return True
                If ミニコマ行数 = 8 Then Exit Do
            Loop
        End With
        Return False
    End Function
    ''' <summary>
    ''' Same shrinking for normal blocks and the memo block. The equality test comes before the
    ''' height test, so reaching ミニコマ行数 always ends this pass with False.
    ''' </summary>
    Private Function HoseiKomaHeight() As Boolean
        Dim index As Integer
        Dim pos As Integer
        Dim pos2 As Integer
        With _xls
            Do While True
                For index = 0 To _表示対象.Count - 1
                    If clsUtil.IsMiniKoma(_表示対象(index)) = False Then

                        pos = clsUtil.IndexOf(_表示対象(index), clsCst.コマ番号)
                        pos2 = コマ位置(pos) + 教科名行数 + 通常コマ行数 - 1

                        .Cell(clsUtil.ExlR1C1ToA1(pos2, 1)).RowHeight = 0
                    End If
                Next
                ' The memo block shares 通常コマ行数, so its last row is hidden in step to keep the memo
                ' merges and HyoHeight consistent.
                If F_SyuuanPrint2021.PRINT_DEFAULT.メモ Then
                    pos2 = メモ位置 + 教科名行数 + 通常コマ行数 - 1
                    .Cell(clsUtil.ExlR1C1ToA1(pos2, 1)).RowHeight = 0
                End If

                通常コマ行数 -= 1
                If 通常コマ行数 = ミニコマ行数 Then Return False
                If HyoHeight() <= MAX_HEIGHT Then Return True
            Loop
        End With
        Return False
    End Function
    ''' <summary>
    ''' Counts visible rows below the header: 16 for events if shown, 5 plus content rows for each
    ''' shown period, and 5 plus normal rows for the memo. Rows above the events band are not
    ''' counted.
    ''' </summary>
    Public Function HyoHeight() As Integer
        Dim height As Integer = 0
        If F_SyuuanPrint2021.PRINT_DEFAULT.行事 Then height += 行事行数
        For Each Kiji As Integer In _表示対象
            If clsUtil.IsMiniKoma(Kiji) = False Then
                height += 教科名行数 + 通常コマ行数
            Else
                height += 教科名行数 + ミニコマ行数
            End If
        Next
        If F_SyuuanPrint2021.PRINT_DEFAULT.メモ Then height += 教科名行数 + 通常コマ行数
        Return height
    End Function
    ''' <summary>
    ''' Returns {first row, last row} for the chosen part of a period block, using the current row
    ''' counts. Example for a normal block whose entry is 50: 教科 gives {50, 54}, 単元めあて gives {55,
    ''' 94} and 教科単元 gives {50, 94}. After shrinking to 30 content rows, 単元めあて gives {55, 84}.
    ''' </summary>
    Private Function GetKomaRow(ByVal intTime As Integer, ByVal prmType As Enum行位置) As Integer()
        Dim pos As Integer = clsUtil.IndexOf(intTime, clsCst.コマ番号)
        Dim rowPutDaiji As Integer = コマ位置(pos)
        Dim rowKyouka As Integer = 0
        Select Case prmType
            Case Enum行位置.教科
                rowKyouka = rowPutDaiji + 教科名行数 - 1
            Case Enum行位置.単元めあて
                rowPutDaiji += 教科名行数
                If clsUtil.IsMiniKoma(intTime) = False Then
                    rowKyouka = rowPutDaiji + 通常コマ行数 - 1
                Else
                    rowKyouka = rowPutDaiji + ミニコマ行数 - 1
                End If
            Case Enum行位置.教科単元
                If clsUtil.IsMiniKoma(intTime) = False Then
                    rowKyouka = rowPutDaiji + 教科名行数 + 通常コマ行数 - 1
                Else
                    rowKyouka = rowPutDaiji + 教科名行数 + ミニコマ行数 - 1
                End If
        End Select
        Return New Integer() {rowPutDaiji, rowKyouka}
    End Function
    ''' <summary>
    ''' Fills both halves day by day: date header, event text, each shown period's subject and
    ''' content cells, and memos. It then deletes hidden rows, draws the closing bottom borders and
    ''' builds the hours table.
    ''' </summary>
    Public Sub MakeupSyuuan(ByVal prmMonday As Date)
        Dim DateStart As Date = prmMonday
        ' Days per half: 3 + 2 for weekdays only, 4 + 2 with one weekend day, 4 + 3 with both.
        Dim col() As Integer = {3, 2}
        Dim colName() As Integer = {コマ名位置1, コマ名位置2}
        Dim nen As Integer
        Dim kei As Integer
        Dim i As Integer
        Dim px() As Integer
        Dim py() As Integer
        Dim SYU As ComClass.JD_SYUUAN
        Dim S As ComClass.JD_SYUUAN
        Dim wid As Integer
        Dim ctr As Integer
        Dim Ret As Boolean()
        Dim MDL As ComClass.JD_MODULE
        Dim col3() As Integer
        Dim pT As Integer
        Dim j As Integer
        Dim CMst As ComClass.JD_MSUBJECT_MASTER
        Dim MEMO As ComClass.JD_SYUUAN_MEMO
        If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 AndAlso F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            col = {4, 3}
        ElseIf F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            col = {4, 2}
        End If
        For kei = 0 To 1
            With _xls
                SetKomaName(prmMonday, colName(kei))

                ' The first day column lies two right of the name column: C for the left half, and
                ' 42 or 54 for the right. Each day is 12 columns wide, so five weekdays fill C..AL
                ' and AP..BM, matching the closing borders.
                nen = colName(kei) + 2
                For i = 1 To col(kei)
                    ' With only Sunday printed, the last day of the right half skips Saturday.
                    ' Example from Monday: the left half holds Mon–Thu and the right half holds
                    ' Fri, then Sun.
                    If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 = False AndAlso F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
                        If kei = 1 AndAlso i = col(kei) Then
                            DateStart = DateStart.AddDays(1)
                        End If
                    End If
                    .Cell(clsUtil.ExlR1C1ToA1(2, nen)).Value = DateStart.ToString("M月d日(ddd)")
                    Dim YOTEI As ComTeacher.TC_YOTEI = G_TC.L_TC_YOTEI.FindData(DateStart.ToString("yyyyMMdd"))
                    ' The date cell turns white for a weekday with no schedule record, or for any
                    ' day whose record has KyujitsuFlg 0. Otherwise the template's fill stays.
                    If String.IsNullOrEmpty(YOTEI.TeacherId) Then
                        If DateStart.DayOfWeek <> DayOfWeek.Saturday AndAlso DateStart.DayOfWeek <> DayOfWeek.Sunday Then
                            .Cell(clsUtil.ExlR1C1ToA1(2, nen)).Attr.BackColor = AdvanceSoftware.ExcelCreator.xlColor.White
                        End If
                    ElseIf YOTEI.KyujitsuFlg = 0 Then
                        .Cell(clsUtil.ExlR1C1ToA1(2, nen)).Attr.BackColor = AdvanceSoftware.ExcelCreator.xlColor.White
                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(行事位置, nen)).Value = YOTEI.Yotei

                    For j = 0 To _表示対象.Count - 1
                        ' px and py use the row counts that ArrangeKomaHeight left, so merges
                        ' cover only the rows still visible.
                        px = GetKomaRow(_表示対象(j), Enum行位置.教科)
                        py = GetKomaRow(_表示対象(j), Enum行位置.単元めあて)
                        SYU = P_CL.L_JD_SYUUAN.FindData(_YJ, DateStart.ToString("yyyyMMdd"), _表示対象(j))
                        If G_ColorSeventhPeriod AndAlso SYU.intTime = 7 Then
                            .Cell(clsUtil.ExlR1C1ToA1(py(0), nen, py(1), nen + 11)).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Red
                        End If

                        Ret = {False, False}
                        ' For record set 1 with colour split on, the set-0 record for the same
                        ' date and period is compared. The first flag from CheckYojitu greys the
                        ' name rows and the second greys the content rows.
                        If _YJ = 1 AndAlso F_SyuuanPrint2021.PRINT_DEFAULT.色分け Then
                            S = P_CL.L_JD_SYUUAN.FindData(0, SYU.datDate, SYU.intTime)
                            Ret = SYU.CheckYojitu(S)
                            If Ret(0) Then
                                .Cell(clsUtil.ExlR1C1ToA1(px(0), nen, px(1), nen + 11)).Attr.BackColor = AdvanceSoftware.ExcelCreator.xlColor.Silver
                            End If
                            If Ret(1) Then
                                .Cell(clsUtil.ExlR1C1ToA1(py(0), nen, py(1), nen + 11)).Attr.BackColor = AdvanceSoftware.ExcelCreator.xlColor.Silver
                            End If
                        End If

                        ' A period without a subject gets its name and content areas merged across
                        ' all 12 columns and left blank.
                        If SYU.Modules.HaveKamoku = False Then
                            .Cell(clsUtil.ExlR1C1ToA1(px(0), nen, px(1), nen + 11)).Attr.MergeCells = True
                            .Cell(clsUtil.ExlR1C1ToA1(py(0), nen, py(1), nen + 11)).Attr.MergeCells = True
                        Else
                            ' Module layout: the 12 columns are split evenly, giving 12 for one
                            ' module, 6 for two and 4 for three. ctr advances by that width, so
                            ' the modules sit side by side.
                            If G_TC.D_TC_INFO.TeacherKbn.ToString = clsCst.先生区分.担任.ToID OrElse SYU.SenkaFlag = 1 OrElse SYU.Modules(0).SubjectCd = 99 Then
                                ctr = nen
                                wid = 0
                                Select Case SYU.Modules.Count - 1
                                    Case 0
                                        wid = 12
                                    Case 1
                                        wid = 6
                                    Case 2
                                        wid = 4
                                End Select
                                For Each MDL In SYU.Modules
                                    ' With 配当分数 on and a linked subject, the name area splits in
                                    ' half: SetKamokuInfo writes the name at ctr and the minutes
                                    ' text goes in the right half. Example: ctr 3, wid 6 gives the
                                    ' name in 3–5 and minutes in 6–8.
                                    If F_SyuuanPrint2021.PRINT_DEFAULT.配当分数 AndAlso MDL.SubjectSeqNo <> 0 Then
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), ctr, px(1), CInt(ctr + wid / 2 - 1))).Attr.MergeCells = True
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), CInt(ctr + wid / 2), px(1), ctr + wid - 1)).Attr.MergeCells = True
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), CInt(ctr + wid / 2))).Value = MDL.Minutes.ToString() & "分"
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), CInt(ctr + wid / 2))).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), CInt(ctr + wid / 2))).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), CInt(ctr + wid / 2))).Attr.ShrinkToFit = True
                                    Else
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), ctr, px(1), ctr + wid - 1)).Attr.MergeCells = True
                                    End If
                                    .Cell(clsUtil.ExlR1C1ToA1(py(0), ctr, py(1), ctr + wid - 1)).Attr.MergeCells = True
                                    SetKamokuInfo(px(0), py(0), ctr, SYU, MDL)
                                    ctr += wid
                                Next
                            Else
                                ' Fixed name-row segments. With minutes the row has three 4-column
                                ' parts (name, class, minutes); without minutes it has two
                                ' 6-column parts. col3 holds start/end pairs, hence Step 2.
                                col3 = Nothing
                                If F_SyuuanPrint2021.PRINT_DEFAULT.配当分数 Then
                                    col3 = {nen, nen + 3, nen + 4, nen + 7, nen + 8, nen + 11}
                                Else
                                    col3 = {nen, nen + 5, nen + 6, nen + 11}
                                End If
                                For pT = 0 To col3.Length - 1 Step 2
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(pT), px(1), col3(pT + 1))).Attr.MergeCells = True
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(pT))).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(pT))).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(pT))).Attr.ShrinkToFit = True
                                Next
                                .Cell(clsUtil.ExlR1C1ToA1(py(0), nen, py(1), nen + 11)).Attr.MergeCells = True
                                SetKamokuInfo(px(0), py(0), col3(0), SYU, SYU.Modules(0))
                                ' Class cell: a single module with a linked subject shows Nen-Kumi
                                ' from the subject master. A single module with SubjectSeqNo 0
                                ' leaves the cell empty, and several modules show 合同.
                                If SYU.Modules.Count = 1 Then
                                    If SYU.Modules(0).SubjectSeqNo > 0 Then
                                        CMst = P_CL.L_JD_MSUBJECT_MASTER.FindData(-1, SYU.Modules(0).SubjectSeqNo)
                                        .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(2))).Value = CMst.Nen.ToString() & "-" & CMst.Kumi
                                    End If
                                Else
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(2))).Value = "合同"
                                End If
                                If F_SyuuanPrint2021.PRINT_DEFAULT.配当分数 Then
                                    .Cell(clsUtil.ExlR1C1ToA1(px(0), col3(4))).Value = SYU.Modules(0).Minutes.ToString() & "分"
                                End If
                            End If
                        End If
                    Next

                    ' MemoKbn 1 means per-day memos. Each one is merged over its day's 12 columns
                    ' and the memo block's current height.
                    If _SAVE.MemoKbn = 1 Then
                        MEMO = P_CL.L_JD_SYUUAN_MEMO.FindData(DateStart.ToString("yyyyMMdd"))
                        If _YJ = 0 Then
                            .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Value = MEMO.YMemo
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Value = MEMO.JMemo
                        End If
                        .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen, メモ位置 + 教科名行数 + 通常コマ行数 - 1, nen + 11)).Attr.MergeCells = True
                        .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Attr.FontPoint = F_SyuuanPrint2021.PRINT_DEFAULT.メモフォントサイズ
                        .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
                        .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
                        .Cell(clsUtil.ExlR1C1ToA1(メモ位置, nen)).Attr.WrapText = True
                    End If

                    ' Moves 12 columns right. DateStart carries over, so the right half continues
                    ' from the day after the left half's last day.
                    nen += 12
                    DateStart = DateStart.AddDays(1)
                Next
            End With

        Next

        ' MemoKbn 0 means one memo for the whole week, written once after both halves.
        If _SAVE.MemoKbn = 0 Then SetMemo(prmMonday, False)

        ' RemoveRow deletes hidden rows and shifts everything below them, so it must follow all
        ' fills. The closing borders then use the shortened _最終行.
        RemoveRow()
        If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 AndAlso F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "A", _最終行, "AX")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "AZ", _最終行, "CK")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        ElseIf F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "A", _最終行, "AX")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "AZ", _最終行, "BY")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        Else
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "A", _最終行, "AL")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            _xls.Cell(clsUtil.ExlR1AtoA1(_最終行, "AN", _最終行, "BM")).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        End If
        ' Runs last because its row size is derived from the shortened _最終行.
        CreateJisuu()
    End Sub
    ''' <summary>
    ''' Writes the labels of one half into its name column: the plan's event title in the events
    ''' row, each recorded period's name at its block's first row, and the memo title. Periods come
    ''' from the same lookup UnvisibleRow uses, so names land in hidden blocks too, and those rows
    ''' are deleted later.
    ''' </summary>
    Private Sub SetKomaName(ByVal Monday As Date, ByVal intCol As Integer)
        Dim TMN As ComTeacher.TC_PLANS
        Dim pos As Integer
        Dim pos1 As Integer
        If F_SyuuanPrint2021.PRINT_DEFAULT.行事 Then
            TMN = P_TCN.L_TC_PLANS.FindData
            _xls.Cell(clsUtil.ExlR1C1ToA1(行事位置, intCol)).Value = TMN.GyoujiNm
        End If
        For Each kmk As JD_SYUUAN_KOMA In P_CL.L_JD_SYUUAN_KOMA.FindList(Monday.ToString("yyyyMMdd"), _YJ, True)
            pos = clsUtil.IndexOf(kmk.Time, clsCst.コマ番号)
            pos1 = コマ位置(pos)
            _xls.Cell(clsUtil.ExlR1C1ToA1(pos1, intCol)).Value = kmk.Name
        Next
        If F_SyuuanPrint2021.PRINT_DEFAULT.メモ Then
            _xls.Cell(clsUtil.ExlR1C1ToA1(メモ位置, intCol)).Value = F_SyuuanPrint2021.PRINT_DEFAULT.メモタイトル
        End If
    End Sub
    ''' <summary>
    ''' Writes a subject name to the name cell (prmRow1) and a multi-line text to the content cell
    ''' (prmRow2). The text holds the unit name, then the comment when めあて is on, then option items
    ''' when オプション出力 is on. The branches differ in which records supply the subject name and the
    ''' year for option lookups.
    ''' </summary>
    Private Sub SetKamokuInfo(ByVal prmRow1 As Integer,
                              ByVal prmRow2 As Integer,
                              ByVal prmCol As Integer,
                              ByVal SYU As ComClass.JD_SYUUAN,
                              ByVal MDL As ComClass.JD_MODULE)
        Dim kmkname As String = String.Empty
        Dim J_KMKMST As ComClass.JD_MSUBJECT
        Dim J_KMKMST_MST As ComClass.JD_MSUBJECT_MASTER
        Dim KMST As ComSys.SY_KAMOKU
        Dim KMS As ComTeacher.TC_KYOUKASHO_TANGEN
        Dim MDS As ComTeacher.TC_KYOUKASHO_TANGEN
        Dim subKamoku As Integer
        Dim blnOput As Boolean
        Dim bunrui As Integer
        Dim dotoku As Integer
        Dim t_tc_bunrui_komoku As ComTeacher.TC_BUNRUI_KOMOKU
        Dim t_sy_dotoku_naiyo_komoku As ComSys.SY_DOTOKU_NAIYO_KOMOKU

        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow1, prmCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow1, prmCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.ShrinkToFit = True

        ' SubjectSeqNo 0 leaves the name cell empty. A homeroom teacher or SenkaFlag 1 takes the
        ' name from the year's subject list (G_Nen); SubjectCd 99 takes it from the subject
        ' master; anything else uses the system subject table.
        If MDL.SubjectSeqNo <> 0 Then
            If G_TC.D_TC_INFO.TeacherKbn.ToString = clsCst.先生区分.担任.ToID OrElse SYU.SenkaFlag = 1 Then
                J_KMKMST = P_CL.L_JD_MSUBJECT.FindDataEx(G_Nen, MDL.SubjectSeqNo)
                _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow1, prmCol)).Value = J_KMKMST.SubjectNm
            ElseIf MDL.SubjectCd = 99 Then
                J_KMKMST_MST = P_CL.L_JD_MSUBJECT_MASTER.FindData(-1, MDL.SubjectSeqNo)
                _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow1, prmCol)).Value = J_KMKMST_MST.SubjectNm
            Else
                KMST = G_SY.L_SY_KAMOKU.FindData(MDL.SubjectCd)
                _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow1, prmCol)).Value = KMST.SubjectNm
            End If
        End If

        kmkname = String.Empty
        ' KMS supplies Nen for the option lookups. For a 専科 teacher, reachable here only with
        ' SenkaFlag 1, it is re-read under the converted subject number.
        If G_TC.D_TC_INFO.TeacherKbn.ToString = clsCst.先生区分.担任.ToID OrElse SYU.SenkaFlag = 1 Then
            KMS = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(MDL.TangenCd, MDL.BunkatuNo, MDL.SubjectSeqNo)

            If G_TC.D_TC_INFO.TeacherKbn.ToString = clsCst.先生区分.専科.ToID Then
                subKamoku = clsUtil.科目連番変換(MDL.SubjectCd, MDL.SubjectSeqNo, 1)
                KMS = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(MDL.TangenCd, MDL.BunkatuNo, subKamoku)
            End If


            If String.IsNullOrEmpty(MDL.TangenCd) = False Then
                kmkname = kmkname + SyuuanSpread.GetTangenName(P_TCN, MDL)
            End If
            If F_SyuuanPrint2021.PRINT_DEFAULT.めあて Then
                If String.IsNullOrEmpty(MDL.Comment) = False Then
                    ' A part starts a new line only when text already precedes it, so the cell
                    ' never begins with a blank line.
                    If String.IsNullOrEmpty(kmkname) = False Then kmkname = kmkname & vbNewLine
                    kmkname = kmkname & MDL.Comment
                End If
            End If

            If F_SyuuanPrint2021.PRINT_DEFAULT.オプション出力 Then
                If String.IsNullOrEmpty(kmkname) = False Then
                    kmkname = kmkname + vbNewLine
                End If
                ' オプション種類 0 lists classification items by NAME; any other value lists
                ' moral-content items by NAME_SHORT. blnOput is True only before the first id, so
                ' two ids give "name1,name2".
                If F_SyuuanPrint2021.PRINT_DEFAULT.オプション種類 = 0 Then
                    blnOput = True
                    For Each bunrui In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(MDL.TangenCd, MDL.BunkatuNo)
                        If Not blnOput Then
                            kmkname = kmkname & ","
                        End If
                        t_tc_bunrui_komoku = P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(KMS.Nen, bunrui)

                        kmkname = kmkname & t_tc_bunrui_komoku.NAME
                        blnOput = False
                    Next bunrui
                Else
                    blnOput = True
                    For Each dotoku In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(MDL.TangenCd, MDL.BunkatuNo)
                        If Not blnOput Then
                            kmkname = kmkname & ","
                        End If

                        t_sy_dotoku_naiyo_komoku = G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(KMS.Nen, dotoku)

                        kmkname = kmkname & t_sy_dotoku_naiyo_komoku.NAME_SHORT
                        blnOput = False
                    Next
                End If
            End If
        Else
            ' Other teachers with a single module: its unit record is read under the converted
            ' subject number, and MDS.Nen drives the option names.
            If SYU.Modules.Count = 1 Then
                subKamoku = clsUtil.科目連番変換(MDL.SubjectCd, MDL.SubjectSeqNo, 1)
                MDS = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(MDL.TangenCd, MDL.BunkatuNo, subKamoku)

                If String.IsNullOrEmpty(MDL.TangenCd) = False Then
                    kmkname = kmkname + SyuuanSpread.GetTangenName(P_TCN, MDL)
                End If
                If F_SyuuanPrint2021.PRINT_DEFAULT.めあて Then
                    If String.IsNullOrEmpty(MDL.Comment) = False Then
                        If String.IsNullOrEmpty(kmkname) = False Then kmkname = kmkname & vbNewLine
                        kmkname = kmkname & MDL.Comment
                    End If
                End If

                If F_SyuuanPrint2021.PRINT_DEFAULT.オプション出力 Then
                    If String.IsNullOrEmpty(kmkname) = False Then
                        kmkname = kmkname & vbNewLine
                    End If
                    If F_SyuuanPrint2021.PRINT_DEFAULT.オプション種類 = 0 Then
                        blnOput = True
                        For Each bunrui In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(MDL.TangenCd, MDL.BunkatuNo)
                            If Not blnOput Then
                                kmkname = kmkname & ","
                            End If
                            t_tc_bunrui_komoku = P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(MDS.Nen, bunrui)

                            kmkname = kmkname & t_tc_bunrui_komoku.NAME
                            blnOput = False
                        Next bunrui
                    Else
                        blnOput = True
                        For Each dotoku In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(MDL.TangenCd, MDL.BunkatuNo)
                            If Not blnOput Then
                                kmkname = kmkname & ","
                            End If
                            t_sy_dotoku_naiyo_komoku = G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(MDS.Nen, dotoku)
                            kmkname = kmkname & t_sy_dotoku_naiyo_komoku.NAME_SHORT
                            blnOput = False
                        Next
                    End If
                End If

            Else
                ' Several modules: the text starts with SenkaClassName, then each module adds its
                ' unit, comment and option lines in turn, separated by line breaks.
                kmkname = SYU.Modules.SenkaClassName(P_CL)
                For Each M As ComClass.JD_MODULE In SYU.Modules
                    subKamoku = clsUtil.科目連番変換(M.SubjectCd, M.SubjectSeqNo, 1)
                    MDS = P_TCN.L_TC_KYOUKASHO_TANGEN.FindData(M.TangenCd, M.BunkatuNo, subKamoku)
                    If String.IsNullOrEmpty(M.TangenCd) = False Then
                        If String.IsNullOrEmpty(kmkname) = False Then kmkname = kmkname & vbNewLine
                        kmkname = kmkname + SyuuanSpread.GetTangenName(P_TCN, M)
                    End If
                    If F_SyuuanPrint2021.PRINT_DEFAULT.めあて Then
                        If String.IsNullOrEmpty(M.Comment) = False Then
                            If String.IsNullOrEmpty(kmkname) = False Then kmkname = kmkname & vbNewLine
                            kmkname = kmkname & M.Comment
                        End If
                    End If

                    If F_SyuuanPrint2021.PRINT_DEFAULT.オプション出力 Then
                        If String.IsNullOrEmpty(kmkname) = False Then
                            kmkname = kmkname + vbNewLine
                        End If
                        If F_SyuuanPrint2021.PRINT_DEFAULT.オプション種類 = 0 Then
                            blnOput = True
                            For Each bunrui In P_TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(M.TangenCd, M.BunkatuNo)
                                If Not blnOput Then
                                    kmkname = kmkname & ","
                                End If
                                t_tc_bunrui_komoku = P_TCN.L_TC_BUNRUI_KOMOKU.Pickup(MDS.Nen, bunrui)

                                kmkname = kmkname & t_tc_bunrui_komoku.NAME
                                blnOput = False
                            Next bunrui
                        Else
                            blnOput = True
                            For Each dotoku In P_TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(M.TangenCd, M.BunkatuNo)
                                If Not blnOput Then
                                    kmkname = kmkname & ","
                                End If
                                t_sy_dotoku_naiyo_komoku = G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(MDS.Nen, dotoku)
                                kmkname = kmkname & t_sy_dotoku_naiyo_komoku.NAME_SHORT
                                blnOput = False
                            Next
                        End If
                    End If
                Next
            End If

        End If




        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Value = kmkname

        ' Content text is top-left aligned, wrapped and shrunk, at the configured plan font size.
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.ShrinkToFit = True
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.WrapText = True
        _xls.Cell(clsUtil.ExlR1C1ToA1(prmRow2, prmCol)).Attr.FontPoint = F_SyuuanPrint2021.PRINT_DEFAULT.週案フォントサイズ
    End Sub
    ''' <summary>
    ''' Writes one memo for the whole week into column C at the memo row. It exits when memo
    ''' printing is off or MemoKbn is 1, because per-day memos were already written. It reads its
    ''' own save record for prmMonday.
    ''' </summary>
    Public Sub SetMemo(ByVal prmMonday As Date, ByVal blnJisuu As Boolean)
        If F_SyuuanPrint2021.PRINT_DEFAULT.メモ = False Then Return
        If _SAVE.MemoKbn = 1 Then Return
        With _xls
            Dim memo As ComClass.JD_SYUUAN_SAVE = P_CL.L_JD_SYUUAN_SAVE.FindData(prmMonday.ToString("yyyyMMdd"))
            If _YJ = 0 Then
                .Cell(clsUtil.ExlR1C1ToA1(メモ位置, コマ名位置1 + 2)).Value = memo.YMemo
            Else
                .Cell(clsUtil.ExlR1C1ToA1(メモ位置, コマ名位置1 + 2)).Value = memo.JMemo
            End If
            .Cell(clsUtil.ExlR1C1ToA1(メモ位置, コマ名位置1 + 2)).Attr.WrapText = True
            .Cell(clsUtil.ExlR1C1ToA1(メモ位置, コマ名位置1 + 2)).Attr.FontPoint = F_SyuuanPrint2021.PRINT_DEFAULT.メモフォントサイズ
            .Cell(clsUtil.ExlR1C1ToA1(メモ位置, コマ名位置1 + 2)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
            ' The merge ranges mirror the day-column spans: C to AX with weekend days, or C to AL
            ' without. The right half starts at BB or AP, its first day column, and the text lives
            ' only in the left merged area.
            If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 AndAlso F_SyuuanPrint2021.PRINT_DEFAULT.日曜 = True Then
                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "C", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "AX")).Attr.MergeCells = True
                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "BB", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "CK")).Attr.MergeCells = True
            ElseIf F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 = True Then
                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "C", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "AX")).Attr.MergeCells = True
                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "BB", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "BY")).Attr.MergeCells = True

            Else

                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "C", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "AL")).Attr.MergeCells = True
                .Cell(clsUtil.ExlR1AtoA1(メモ位置, "AP", メモ位置 + 教科名行数 + 通常コマ行数 - 1, "BM")).Attr.MergeCells = True

            End If

        End With
    End Sub
    ''' <summary>
    ''' Deletes every zero-height row from 598 up to row 2. Working bottom-up keeps each deletion
    ''' from shifting rows not yet checked. Example: 18 hidden rows leave _最終行 at 580.
    ''' </summary>
    Private Sub RemoveRow()
        Dim ctr As Integer = 0
        With _xls
            For i As Integer = 598 To 2 Step -1
                If .Cell(clsUtil.ExlR1C1ToA1(i, 1)).RowHeight = 0 Then
                    ' The height test uses the 1-based address of row i, while RowDelete receives
                    ' i - 1; the two must stay in step.
                    .RowDelete(i - 1)
                    ctr += 1
                End If
            Next
            _最終行 -= ctr
        End With
    End Sub
    ''' <summary>
    ''' Builds the hours table right of the day columns at CM or BO, starting at row 31. It has a
    ''' 6-row title band and a 6-row header band, then rowH rows per subject line, the grand-total
    ''' line and blank filler lines until rows lines are used.
    ''' </summary>
    Public Sub CreateJisuu()
        Dim colK As Integer = 0
        If F_SyuuanPrint2021.PRINT_DEFAULT.土曜 OrElse F_SyuuanPrint2021.PRINT_DEFAULT.日曜 Then
            colK = clsUtil.ExlAToC1("CM")
        Else
            colK = clsUtil.ExlAToC1("BO")
        End If
        Dim rowH As Integer
        Dim rows As Integer
        Dim rowR As Integer
        Dim hTarget As Integer = 6
        Dim row As Integer

        Dim pgkbn As ComTeacher.TC_PRINT_DEFAULT
        Dim tmpPRINT As ComClass.LIST_JD_SYUUAN_PRINT
        Dim tmpKMK As ComClass.JD_MSUBJECT
        Dim tmpSub As ComClass.JD_MSUBJECT
        Dim tmpRow1 As Integer
        ' At least 20 lines; rowH splits the remaining height evenly. Example: _最終行 598 and 20
        ' lines give floor((598 - 31 - 12) / 20) = floor(27.75) = 27. After RemoveRow leaves 400,
        ' the result is floor(357 / 20) = 17.
        rows = P_CL.L_JD_MSUBJECT.GetKamokuCount() + 1
        If rows < 20 Then rows = 20
        rowH = CInt(Math.Floor((_最終行 - 時数表位置 - hTarget * 2) / rows))

        row = 時数表位置

        With _xls
            ' Outer frame and inner hair lines run over the full table height. The subject takes
            ' two columns, and 予定, 実施 and 累計 take one each.
            .Cell(clsUtil.ExlR1C1ToA1(row, colK, row + hTarget * 2 + rows * rowH - 1, colK)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            .Cell(clsUtil.ExlR1C1ToA1(row, colK + 1, row + hTarget * 2 + rows * rowH - 1, colK + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            .Cell(clsUtil.ExlR1C1ToA1(row, colK + 4, row + hTarget * 2 + rows * rowH - 1, colK + 4)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            .Cell(clsUtil.ExlR1C1ToA1(row, colK + 1, row + hTarget * 2 + rows * rowH - 1, colK + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            .Cell(clsUtil.ExlR1C1ToA1(row, colK + 2, row + hTarget * 2 + rows * rowH - 1, colK + 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            .Cell(clsUtil.ExlR1C1ToA1(row, colK + 3, row + hTarget * 2 + rows * rowH - 1, colK + 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)

            ' The title follows the first plan record's Jisu unit: 年間 through 学期 gives (年間), 月
            ' gives (学期) and 週 gives (月). WriteJisuu picks the cumulative figure by the same unit.
            Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                Case ComTeacher.TC_PLANS.Enum時数単位.年間 To ComTeacher.TC_PLANS.Enum時数単位.学期
                    WriteBox(row, colK, row + hTarget - 1, colK + 4, "指導時数の記録(年間)")
                Case ComTeacher.TC_PLANS.Enum時数単位.月
                    WriteBox(row, colK, row + hTarget - 1, colK + 4, "指導時数の記録(学期)")
                Case ComTeacher.TC_PLANS.Enum時数単位.週
                    WriteBox(row, colK, row + hTarget - 1, colK + 4, "指導時数の記録(月)")
            End Select
            .Cell(clsUtil.ExlR1C1ToA1(row, colK, row, colK + 4)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            .Cell(clsUtil.ExlR1C1ToA1(row + hTarget - 1, colK, row + hTarget - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            row += 6
            WriteBox(row, colK, row + 5, colK + 1, "教科・領域等")
            WriteBox(row, colK + 2, row + 5, colK + 2, "予定")
            WriteBox(row, colK + 3, row + 5, colK + 3, "実施")
            WriteBox(row, colK + 4, row + 5, colK + 4, "累計")
            .Cell(clsUtil.ExlR1C1ToA1(row + hTarget - 1, colK, row + hTarget - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            row += 6
            pgkbn = G_TC.L_TC_PRINT_DEFAULT.週案時数表
            ' Totals for the week WeekF to WeekT are gathered once into tmpPRINT, and every
            ' WriteJisuu call reads from it.
            tmpPRINT = New ComClass.LIST_JD_SYUUAN_PRINT(P_CL, _YJ, _WEEK.WeekF, _WEEK.WeekT, P_TCN.L_TC_PERIOD.LIST(0), G_Gaki, pgkbn.マイナス表示, F_Syuuan2021.G_標準１時数の分数)

            For Each tmpKMK In P_CL.L_JD_MSUBJECT.LIST
                ' A subject with sub-subjects gets its name down colK across all its sub lines
                ' plus a 合計 line, with each sub named in colK+1. Without subs, the name spans both
                ' columns. rows drops by one per line written, so what remains is the filler
                ' count.
                If tmpKMK.GetSubKamokuCount > 0 Then
                    WriteKamoku(tmpKMK, rowH, row, colK, colK)
                    .Cell(clsUtil.ExlR1C1ToA1(row, colK)).Attr.WrapText = True
                    tmpRow1 = row

                    For Each tmpSub In tmpKMK.SubKamoku
                        WriteBox(row, colK + 1, row + rowH - 1, colK + 1, tmpSub.SubjectNm)
                        .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK + 1, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        .Cell(clsUtil.ExlR1C1ToA1(row, colK)).Attr.ShrinkToFit = True
                        WriteJisuu(tmpSub, rowH, row, {colK + 2, colK + 3, colK + 4, colK + 5}, ComClass.JD_SYUUAN_PRINT.Enum行種別.教科, tmpPRINT, F_Syuuan2021.G_標準１時数の分数)
                        row += rowH
                        rows -= 1


                    Next
                    WriteBox(row, colK + 1, row + rowH - 1, colK + 1, "合計")
                    .Cell(clsUtil.ExlR1C1ToA1(tmpRow1, colK, row + rowH - 1, colK)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    .Cell(clsUtil.ExlR1C1ToA1(row, colK)).Attr.ShrinkToFit = True

                    WriteJisuu(tmpKMK, rowH, row, {colK + 2, colK + 3, colK + 4, colK + 5}, ComClass.JD_SYUUAN_PRINT.Enum行種別.教科計, tmpPRINT, F_Syuuan2021.G_標準１時数の分数)
                    row += rowH
                    rows -= 1
                Else
                    WriteKamoku(tmpKMK, rowH, row, colK, colK + 1)
                    .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    WriteJisuu(tmpKMK, rowH, row, {colK + 2, colK + 3, colK + 4, colK + 5}, ComClass.JD_SYUUAN_PRINT.Enum行種別.教科, tmpPRINT, F_Syuuan2021.G_標準１時数の分数)

                    row += rowH
                    rows -= 1
                End If


            Next

            ' Grand-total line. WriteJisuu gets Nothing here and takes the FindAllTotal path.
            WriteBox(row, colK, row + rowH - 1, colK + 1, "合計")
            WriteJisuu(Nothing, rowH, row, {colK + 2, colK + 3, colK + 4, colK + 5}, ComClass.JD_SYUUAN_PRINT.Enum行種別.総合計, tmpPRINT, F_Syuuan2021.G_標準１時数の分数)
            rows -= 1
            ' The last written line gets a thin bottom border. When filler lines follow, it gets a
            ' hair line instead, and the last filler line gets the thin one.
            If rows = 0 Then
                .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            Else
                .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            End If

            row += rowH
            For rowR = 1 To rows
                WriteBox(row, colK, row + rowH - 1, colK + 1, String.Empty)
                WriteBox(row, colK + 2, row + rowH - 1, colK + 2, String.Empty)
                WriteBox(row, colK + 3, row + rowH - 1, colK + 3, String.Empty)
                WriteBox(row, colK + 4, row + rowH - 1, colK + 4, String.Empty)
                If rowR = rows Then
                    .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(row + rowH - 1, colK, row + rowH - 1, colK + 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                End If

                row += rowH
            Next

        End With
    End Sub

    ''' <summary>
    ''' Merges the range, centres it and writes the text to its top-left cell, which holds the
    ''' merged area's value.
    ''' </summary>
    Private Sub WriteBox(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal strText As String)
        With _xls
            .Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.MergeCells = True
            .Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            .Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            .Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1)).Value = strText
        End With
    End Sub
    ''' <summary>
    ''' A subject with subs spans intRows × (sub count + 1) rows, covering its sub lines and total
    ''' line. Example: rowH 17 with 2 subs gives 51 rows; with no subs it spans one line.
    ''' </summary>
    Private Sub WriteKamoku(ByVal DAT As ComClass.JD_MSUBJECT, ByVal intRows As Integer, ByVal intRow As Integer, ByVal intCol1 As Integer, ByVal intCol2 As Integer)
        Dim intRow2 As Integer = intRow + intRows * (DAT.GetSubKamokuCount + 1) - 1
        If DAT.GetSubKamokuCount = 0 Then
            intRow2 = intRow + intRows - 1
        End If
        WriteBox(intRow, intCol1, intRow2, intCol2, DAT.SubjectNm)
    End Sub

    Private Sub WriteJisuu(ByVal KMK As ComClass.JD_MSUBJECT, ByVal intRows As Integer, ByVal intRow As Integer, ByVal intCol() As Integer, ByVal prmType As ComClass.JD_SYUUAN_PRINT.Enum行種別, ByVal PRINT As ComClass.LIST_JD_SYUUAN_PRINT, ByVal prmHyojunMinutes As Integer)

        Dim P As ComClass.JD_SYUUAN_PRINT

        Dim JS As ComClass.JISUU_STRING = Nothing
        Dim JR As ComClass.JISUU_STRING = Nothing
        Dim JI As ComClass.JISUU_STRING = Nothing
        Dim cd1 As Integer = 0

        ' KMK is Nothing only for the grand total. There cd1 stays 0 and is not read, since
        ' FindAllTotal takes no code.
        If (KMK Is Nothing) = False Then
            cd1 = clsUtil.科目連番変換(KMK.SubjectCd, KMK.SubjectSeqNo, KMK.BaseFlg)
        End If


        Select Case prmType
            Case ComClass.JD_SYUUAN_PRINT.Enum行種別.教科, ComClass.JD_SYUUAN_PRINT.Enum行種別.領域
                ' KeiHyojiFlg 1 reads the summed record for the code instead of the plain one.
                If KMK.KeiHyojiFlg = 1 Then
                    P = PRINT.FindSyukei(cd1)
                Else
                    P = PRINT.FindData(cd1)
                End If
            Case ComClass.JD_SYUUAN_PRINT.Enum行種別.教科計
                P = PRINT.FindKyokaGokei(cd1)
            Case Else
                P = PRINT.FindAllTotal()
        End Select
        ' 時数単位 0 formats the figures in minutes; any other value formats them in コマ, with
        ' prmHyojunMinutes as the minutes per standard lesson. The cumulative figure (NRuikei,
        ' GRuikei or MRuikei) follows the same Jisu unit as the table title.
        If F_SyuuanPrint2021.PRINT_DEFAULT.時数単位 = 0 Then
            JS = New ComClass.JISUU_STRING(P.SBudget, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.分)
            JR = New ComClass.JISUU_STRING(P.SResult, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.分)
            Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                Case ComTeacher.TC_PLANS.Enum時数単位.年間 To ComTeacher.TC_PLANS.Enum時数単位.学期
                    JI = New ComClass.JISUU_STRING(P.NRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.分)
                Case ComTeacher.TC_PLANS.Enum時数単位.月
                    JI = New ComClass.JISUU_STRING(P.GRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.分)
                Case Else
                    JI = New ComClass.JISUU_STRING(P.MRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.分)
            End Select

        Else
            JS = New ComClass.JISUU_STRING(P.SBudget, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.コマ)
            JR = New ComClass.JISUU_STRING(P.SResult, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.コマ)
            Select Case P_TCN.L_TC_PLANS.LIST(0).Jisu
                Case ComTeacher.TC_PLANS.Enum時数単位.年間 To ComTeacher.TC_PLANS.Enum時数単位.学期
                    JI = New ComClass.JISUU_STRING(P.NRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.コマ)
                Case ComTeacher.TC_PLANS.Enum時数単位.月
                    JI = New ComClass.JISUU_STRING(P.GRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.コマ)
                Case Else
                    JI = New ComClass.JISUU_STRING(P.MRuikei, prmHyojunMinutes, ComClass.JISUU_STRING.Enum算出単位.コマ)
            End Select
        End If

        ' Each value box spans intCol(k) to intCol(k+1) - 1, so the boundaries colK+2 to colK+5
        ' give one column each. The box text is the upper and lower parts joined.
        WriteBox(intRow, intCol(0), intRow + intRows - 1, intCol(1) - 1, JS.TwoLineU + JS.TwoLineD)
        WriteBox(intRow, intCol(1), intRow + intRows - 1, intCol(2) - 1, JR.TwoLineU + JR.TwoLineD)
        WriteBox(intRow, intCol(2), intRow + intRows - 1, intCol(3) - 1, JI.TwoLineU + JI.TwoLineD)
        _xls.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol(0))).Attr.ShrinkToFit = True
        _xls.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol(1))).Attr.ShrinkToFit = True
        _xls.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol(2))).Attr.ShrinkToFit = True
    End Sub

End Class
