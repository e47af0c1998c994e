Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports ComShare.MS

''' <summary>
''' 時間割のコマの表。曜日 (月～金) が横、朝の時間と時限 (1～7) が縦で、コマごとに学年の科目を選ぶ。
''' 右端は時限ごとの授業時間 (分)、7 時限目の見出しは書き換えられる (予備の時限の名前)。
''' Initialize で表を作り、SetKomaData で科目の選択肢と P_NAME の時間割を入れ、SaveToClass で P_CL へ戻す。
''' </summary>
Public Class KomaSpread
    Inherits ComSpread.ComSpread

#Region "定数"
    Private Const ROW_HEADER As Integer = 0     ' 行　見出し (曜日)
    Private Const ROW_ASA As Integer = 1        ' 行　朝の時間
    Private Const ROW_TIME1 As Integer = 2      ' 行　1 時限目 (7 時限目まで続く)
    ''' <summary>
    ''' Period t sits on row ROW_TIME1 + t - 1, so period 7 is row 8, the last row. Its label cell
    ''' holds the editable 予備 heading.
    ''' </summary>
    Private Const TIME_COUNT As Integer = 7
    Private Const COL_LABEL As Integer = 0      ' 列　時限の見出し
    ''' <summary>
    ''' Weekday d (1 for Monday through 5) maps to column COL_MON + d - 1. SetKomaData and
    ''' SaveToClass convert d to WeekDayKbn with the same numbering.
    ''' </summary>
    Private Const COL_MON As Integer = 1        ' 列　月曜 (金曜まで続く)
    Private Const COL_MINUTES As Integer = 6    ' 列　授業時間 (分)
    Private Const FONT_NAME As String = "ＭＳ ゴシック"
#End Region

    Public Property 起動モード As F_WeekPlan.Enum起動モード
    Public Property P_CL As ComClass.CL
    ''' <summary>表に出す時間割 (Nothing は新しい時間割)</summary>
    Public Property P_NAME As ComClass.JD_JIKANWARI_NAME
    ' 呼び出し元が渡す値。この表は P_CL の自分の時間割 (L_) だけを扱うので使わない。
    Public Property P_ZENKO As Boolean
    Public Property P_JIDOID As String

    ''' <summary>メッセージの親になる画面</summary>
    Private _Form As Form
    ''' <summary>授業時間の既定 (SetDefaultMiniutes の値)</summary>
    Private _DefaultMinutes As Decimal = 45D

    ''' <summary>表の行・列と、見出し・授業時間のセルを作る。</summary>
    Public Sub Initialize(ByVal prmForm As Form)
        ' Kept as the owner window for the message in CheckInputData.
        _Form = prmForm
        With ActiveSheet
            .RowCount = ROW_TIME1 + TIME_COUNT
            .ColumnCount = COL_MINUTES + 1
            .Rows(ROW_HEADER).Height = 28
            ' 朝と時限の行で表の高さを分ける
            .Rows(ROW_ASA, .RowCount - 1).Height = Math.Max(20, (ClientSize.Height - 4 - 28) \ (TIME_COUNT + 1))
            .Columns(COL_LABEL).Width = 55
            .Columns(COL_MON, COL_MON + 4).Width = 82
            .Columns(COL_MINUTES).Width = 66
        End With
        ' 見出し (曜日・朝・時限) は入力しない。7 時限目の見出しだけ書き換えられる。
        CustomCellSetText(ROW_HEADER, COL_LABEL, ROW_HEADER, COL_MINUTES, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, False, FONT_NAME, 10, FontStyle.Bold, ImeMode.NoControl, True, False)
        ' Labels from the morning row through period 6 are locked. The period 7 label is set in a
        ' separate call so that it stays editable with a hiragana IME.
        CustomCellSetText(ROW_ASA, COL_LABEL, ROW_TIME1 + TIME_COUNT - 2, COL_LABEL, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, False, FONT_NAME, 10, FontStyle.Bold, ImeMode.NoControl, True, False)
        CustomCellSetText(ROW_TIME1 + TIME_COUNT - 1, COL_LABEL, ROW_TIME1 + TIME_COUNT - 1, COL_LABEL, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, True, FONT_NAME, 10, FontStyle.Bold, ImeMode.Hiragana, False, True, 6)
        ' The morning row has no lesson length, so its minutes cell is locked and greyed.
        CustomCellSetText(ROW_ASA, COL_MINUTES, ROW_ASA, COL_MINUTES, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                          TextOrientation.TextHorizontal, False, False, FONT_NAME, 10, FontStyle.Regular, ImeMode.NoControl, True, False)
        ' Minutes are whole numbers from 0 to 999.
        CustomCellSetNumber(ROW_TIME1, COL_MINUTES, ROW_TIME1 + TIME_COUNT - 1, COL_MINUTES, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                            TextOrientation.TextHorizontal, False, 0, 999, 0, FONT_NAME, 10, FontStyle.Regular, ImeMode.Disable, False, True)
        Dim heads As String() = {"", "月", "火", "水", "木", "金", "時間(分)"}
        For c As Integer = 0 To COL_MINUTES
            ActiveSheet.Cells(ROW_HEADER, c).Text = heads(c)
        Next
        ActiveSheet.Cells(ROW_ASA, COL_LABEL).Text = "朝"
        For t As Integer = 1 To TIME_COUNT
            ActiveSheet.Cells(ROW_TIME1 + t - 1, COL_LABEL).Text = t.ToString()
        Next
        ActiveSheet.Cells(ROW_HEADER, COL_LABEL, ROW_HEADER, COL_MINUTES).BackColor = Color.FromArgb(255, 230, 200)
        ActiveSheet.Cells(ROW_ASA, COL_LABEL, ROW_TIME1 + TIME_COUNT - 1, COL_LABEL).BackColor = Color.FromArgb(255, 230, 200)
        ActiveSheet.Cells(ROW_ASA, COL_MINUTES).BackColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' コマの選択肢を学年 prmNen の科目 (子科目も) にし、P_NAME の時間割 (科目・授業時間・朝の時間・7 時限目の見出し) を入れる。
    ''' 授業時間の無い時限は既定の授業時間にする。
    ''' </summary>
    Public Sub SetKomaData(ByVal prmNen As Integer)
        ' Each of the grade's subjects is followed by its children in one flat list. The order
        ' follows FindListByNen.
        Dim subjects As List(Of ComClass.JD_MSUBJECT) = P_CL.L_JD_MSUBJECT.FindListByNen(prmNen).SelectMany(Function(p) {p}.Concat(p.SubKamoku)).ToList()
        ' The combo shows subject names and stores SubjectSeqNo as item data, with the blank
        ' choice storing "0". A cell's Value is therefore the number as text, which SeqNo parses.
        CustomCellSetCombo(ROW_ASA, COL_MON, ROW_TIME1 + TIME_COUNT - 1, COL_MON + 4, CellHorizontalAlignment.Center, CellVerticalAlignment.Center,
                           {""}.Concat(subjects.Select(Function(s) s.SubjectNm)).ToArray(), {"0"}.Concat(subjects.Select(Function(s) s.SubjectSeqNo.ToString())).ToArray(),
                           CellType.EditorValue.ItemData, FONT_NAME, 10, FontStyle.Regular, ImeMode.NoControl, False, True)
        ' Every slot is reset to empty first, so a new timetable (P_NAME Nothing) starts blank.
        ActiveSheet.Cells(ROW_ASA, COL_MON, ROW_TIME1 + TIME_COUNT - 1, COL_MON + 4).Value = "0"

        Dim asa As ComClass.JD_JIKANWARI_ASA = Nothing
        If P_NAME IsNot Nothing Then
            asa = P_CL.L_JD_JIKANWARI_ASA.LIST.Find(Function(x) x.Nen = P_NAME.Nen AndAlso x.RenNo = P_NAME.RenNo)
            ' Results are narrowed to the timetable's grade, because numbers repeat across grades.
            ' Each record is placed by its Time and Weekday.
            For Each j As ComClass.JD_JIKANWARI In P_CL.L_JD_JIKANWARI.FindList(P_NAME.RenNo, -1, -1).Where(Function(x) x.Nen = P_NAME.Nen)
                ActiveSheet.Cells(ROW_TIME1 + j.Time - 1, COL_MON + j.Weekday - 1).Value = j.SubjectSeqNo.ToString()
            Next
        End If
        If asa IsNot Nothing Then
            For d As Integer = 1 To 5
                ActiveSheet.Cells(ROW_ASA, COL_MON + d - 1).Value = asa.GetSeqNo(CType(d, ComClass.WeekDayKbn), 1).ToString()
            Next
        End If
        ' The period 7 heading is the stored YobiNm, or "7" when there is no morning record or its
        ' name is empty.
        ActiveSheet.Cells(ROW_TIME1 + TIME_COUNT - 1, COL_LABEL).Text = If(asa Is Nothing OrElse asa.YobiNm = "", TIME_COUNT.ToString(), asa.YobiNm)
        For t As Integer = 1 To TIME_COUNT
            ' A period with no KOMA record, or any period of a new timetable, gets
            ' _DefaultMinutes.
            Dim k As ComClass.JD_JIKANWARI_KOMA = If(P_NAME Is Nothing, Nothing, P_CL.L_JD_JIKANWARI_KOMA.FindData(P_NAME.Nen, P_NAME.RenNo, t))
            ActiveSheet.Cells(ROW_TIME1 + t - 1, COL_MINUTES).Value = If(k Is Nothing, _DefaultMinutes, k.Minutes)
        Next
        CustomSaveBackColorAll()
        CustomSetActiveCell(ROW_TIME1, COL_MON, False)
    End Sub

    ''' <summary>授業時間の既定を prmMinutes にし、表の時限すべての授業時間をそれにする。</summary>
    Public Sub SetDefaultMiniutes(ByVal prmMinutes As Decimal)
        ' Also changes the value used by later SetKomaData calls. It overwrites every period's
        ' minutes, including loaded ones.
        _DefaultMinutes = prmMinutes
        For r As Integer = ROW_TIME1 To ActiveSheet.RowCount - 1
            ActiveSheet.Cells(r, COL_MINUTES).Value = prmMinutes
        Next
    End Sub

    ''' <summary>科目のある時限に授業時間 (1 分以上) があるか。無ければ知らせてそのセルへ移り、False を返す。</summary>
    Public Function CheckInputData() As Boolean
        For r As Integer = ROW_TIME1 To ROW_TIME1 + TIME_COUNT - 1
            Dim row As Integer = r
            ' Periods with no subject in any weekday are skipped. The morning row is never
            ' checked.
            If Not Enumerable.Range(COL_MON, 5).Any(Function(c) SeqNo(row, c) > 0) Then Continue For
            ' A blank cell parses to 0 and counts as missing. Example: a subject on Monday period
            ' 3 with blank minutes reports "3 時限目の授業時間"; for period 7 the message uses its renamed
            ' label.
            If CDec(Val(CStr(ActiveSheet.Cells(r, COL_MINUTES).Value))) > 0 Then Continue For
            clsMsg.ShowMessage(_Form, clsMsg.メッセージID.必須入力エラー, ActiveSheet.Cells(r, COL_LABEL).Text & " 時限目の授業時間")
            CustomSetActiveCell(r, COL_MINUTES, True)
            Me.Focus()
            Return False
        Next
        Return True
    End Function

    ''' <summary>表の内容を時間割 prmName として P_CL (科目・授業時間・朝の時間) に入れる。</summary>
    Public Sub SaveToClass(ByVal prmName As ComClass.JD_JIKANWARI_NAME)
        Dim nen As Integer = prmName.Nen, no As Integer = prmName.RenNo
        ' Saving replaces: every slot, minutes and morning row with this grade and number is
        ' dropped, then rebuilt. The NAME record itself is not touched here.
        P_CL.L_JD_JIKANWARI.LIST.RemoveAll(Function(x) x.Nen = nen AndAlso x.RenNo = no)
        P_CL.L_JD_JIKANWARI_KOMA.LIST.RemoveAll(Function(x) x.Nen = nen AndAlso x.RenNo = no)
        P_CL.L_JD_JIKANWARI_ASA.LIST.RemoveAll(Function(x) x.Nen = nen AndAlso x.RenNo = no)
        Dim asa As New ComClass.JD_JIKANWARI_ASA With {.Nen = prmName.Nen, .RenNo = prmName.RenNo,
                                                       .YobiNm = ActiveSheet.Cells(ROW_TIME1 + TIME_COUNT - 1, COL_LABEL).Text}
        ' One morning record per timetable. It carries the period 7 heading as YobiNm.
        P_CL.L_JD_JIKANWARI_ASA.LIST.Add(asa)
        For d As Integer = 1 To 5
            asa.SetSeqNo(CType(d, ComClass.WeekDayKbn), 1, SeqNo(ROW_ASA, COL_MON + d - 1))
            For t As Integer = 1 To TIME_COUNT
                ' Empty slots are not stored. When reloaded, they stay at the "0" set in
                ' SetKomaData.
                If SeqNo(ROW_TIME1 + t - 1, COL_MON + d - 1) <= 0 Then Continue For
                P_CL.L_JD_JIKANWARI.LIST.Add(New ComClass.JD_JIKANWARI With {.Nen = prmName.Nen, .RenNo = prmName.RenNo, .Weekday = CType(d, ComClass.WeekDayKbn),
                                                                             .Time = t, .SubjectSeqNo = SeqNo(ROW_TIME1 + t - 1, COL_MON + d - 1)})
            Next
        Next
        ' Minutes are stored for all seven periods even when a period has no subject; a blank cell
        ' becomes 0.
        For t As Integer = 1 To TIME_COUNT
            P_CL.L_JD_JIKANWARI_KOMA.LIST.Add(New ComClass.JD_JIKANWARI_KOMA With {.Nen = prmName.Nen, .RenNo = prmName.RenNo, .Time = t,
                                                                                   .Minutes = CDec(Val(CStr(ActiveSheet.Cells(ROW_TIME1 + t - 1, COL_MINUTES).Value)))})
        Next
    End Sub

    ''' <summary>コマのセルの科目連番 (空きは 0)</summary>
    Private Function SeqNo(ByVal prmRow As Integer, ByVal prmCol As Integer) As Integer
        ' A blank or non-numeric Value parses to 0.
        Return CInt(Val(CStr(ActiveSheet.Cells(prmRow, prmCol).Value)))
    End Function

End Class
