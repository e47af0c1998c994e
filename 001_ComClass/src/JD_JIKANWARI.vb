''' <summary>曜日 (値は DayOfWeek と同じ)</summary>
Public Enum WeekDayKbn
    ''' <summary>
    ''' Because Monday to Friday share DayOfWeek's numbers, CInt of a DayOfWeek casts directly.
    ''' Saturday (6) and Sunday (0) have no member.
    ''' </summary>
    Mon = 1
    Tue = 2
    Wed = 3
    Thurs = 4
    Fri = 5
End Enum

''' <summary>
''' 時間割の一コマの科目 (M_JIKANWARI)。時間割は学年 Nen と番号 RenNo で決まる。
''' </summary>
Public Class JD_JIKANWARI
    Public Property Nen As Integer = -1
    Public Property RenNo As Integer = -1
    Public Property Weekday As WeekDayKbn = WeekDayKbn.Mon
    ''' <summary>時限 (1-7)</summary>
    Public Property Time As Integer = -1
    ''' <summary>科目連番 (JD_MSUBJECT.SubjectSeqNo)</summary>
    Public Property SubjectSeqNo As Integer = -1

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割へ写したもの</summary>
    Public Function CopyTo(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As JD_JIKANWARI
        ' MemberwiseClone is enough for a full copy here because every field is a value type, so
        ' the copy shares nothing with the source.
        Dim c As JD_JIKANWARI = DirectCast(MemberwiseClone(), JD_JIKANWARI)
        c.Nen = prmNen
        c.RenNo = prmRenNo
        Return c
    End Function
End Class

''' <summary>
''' 先生の今年度の時間割のコマ。
''' </summary>
Public Class LIST_JD_JIKANWARI
    Public Property LIST As New List(Of JD_JIKANWARI)

    ''' <summary>空の一覧 (LIST を後から入れる)</summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_JIKANWARI WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, RenNo, Weekday, Time", prmTeacherId, ComShare.GL.G_Nendo).Rows
            ' CType from Integer to the enum does not check the range, so a stored 6 becomes an
            ' unnamed WeekDayKbn value rather than an error.
            LIST.Add(New JD_JIKANWARI With {.Nen = CInt(dr("Nen")), .RenNo = CInt(dr("RenNo")), .Weekday = CType(CInt(dr("Weekday")), WeekDayKbn),
                                            .Time = CInt(dr("Time")), .SubjectSeqNo = CInt(dr("SubjectSeqNo"))})
        Next
    End Sub

    ''' <summary>番号 prmRenNo の時間割のコマ (曜日・時限の順)。曜日・時限は -1 ならすべて。</summary>
    Public Function FindList(ByVal prmRenNo As Integer, ByVal prmWeekday As Integer, ByVal prmTime As Integer) As List(Of JD_JIKANWARI)
        ' Only RenNo is matched, not Nen. Weekday is compared with the Integer argument by its
        ' number. The result is re-sorted because LIST may have been filled in any order through
        ' the empty constructor. For example, (26, 1, -1) gives Monday's periods of timetable 26
        ' in period order.
        Return LIST.Where(Function(x) x.RenNo = prmRenNo AndAlso (prmWeekday = -1 OrElse x.Weekday = prmWeekday) AndAlso (prmTime = -1 OrElse x.Time = prmTime)) _
                   .OrderBy(Function(x) x.Weekday).ThenBy(Function(x) x.Time).ToList()
    End Function

    ''' <summary>科目連番 prmSeqNo の科目が入ったコマ</summary>
    Public Function FindListSubjectSeqNo(ByVal prmSeqNo As Integer) As List(Of JD_JIKANWARI)
        ' Every period holding that subject number is returned, across all timetables and grades.
        Return LIST.FindAll(Function(x) x.SubjectSeqNo = prmSeqNo)
    End Function

    ''' <summary>prmTeacherId の今年度の時間割のコマを G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ' All of the teacher's rows for the year are deleted first, so a period removed from LIST
        ' disappears from the table, and LIST must hold the full set before saving.
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_JIKANWARI WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each j As JD_JIKANWARI In LIST
            ' The weekday is stored as its number so that the load's CType can rebuild it.
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_JIKANWARI (TeacherId, Nendo, Nen, RenNo, Weekday, Time, SubjectSeqNo) VALUES (?, ?, ?, ?, ?, ?, ?)", False,
                                        prmTeacherId, ComShare.GL.G_Nendo, j.Nen, j.RenNo, CInt(j.Weekday), j.Time, j.SubjectSeqNo)
        Next
    End Sub
End Class
