''' <summary>
''' 時間割の朝の時間と予備の時限の名前 (M_JIKANWARI_ASA)。朝の時間は曜日ごとに三つまでの科目連番 (0 は空き)。
''' </summary>
Public Class JD_JIKANWARI_ASA
    Public Property Nen As Integer = -1
    Public Property RenNo As Integer = -1
    ''' <summary>最後の時限 (7 時限目) の見出し</summary>
    Public Property YobiNm As String = String.Empty
    ''' <summary>時間割の名称 (保存しない。印刷の前に JD_JIKANWARI_NAME.Name を入れる)</summary>
    Public Property JikanwariNm As String = String.Empty
    ''' <summary>
    ''' Mon1 to Fri3 must keep the pattern of weekday member name plus 1-3. GetSeqNo, SetSeqNo and
    ''' the loader build property and column names from it at run time.
    ''' </summary>
    Public Property Mon1 As Integer
    Public Property Mon2 As Integer
    Public Property Mon3 As Integer
    Public Property Tue1 As Integer
    Public Property Tue2 As Integer
    Public Property Tue3 As Integer
    Public Property Wed1 As Integer
    Public Property Wed2 As Integer
    Public Property Wed3 As Integer
    Public Property Thurs1 As Integer
    Public Property Thurs2 As Integer
    Public Property Thurs3 As Integer
    Public Property Fri1 As Integer
    Public Property Fri2 As Integer
    Public Property Fri3 As Integer

    ''' <summary>曜日 prmDay の朝の時間の prmNo 番目 (1-3) の科目連番</summary>
    Public Function GetSeqNo(ByVal prmDay As WeekDayKbn, ByVal prmNo As Integer) As Integer
        ' The name is built from the enum name and the slot number: Wed with 2 reads Wed2. A slot
        ' outside 1-3, or an undefined weekday whose ToString is a number, names no property and
        ' fails at run time.
        Return CInt(CallByName(Me, prmDay.ToString() & prmNo, CallType.Get))
    End Function

    Public Sub SetSeqNo(ByVal prmDay As WeekDayKbn, ByVal prmNo As Integer, ByVal prmSeqNo As Integer)
        ' The same name building as GetSeqNo, used to write the slot.
        CallByName(Me, prmDay.ToString() & prmNo, CallType.Set, prmSeqNo)
    End Sub

    ''' <summary>学年 prmNen の番号 prmRenNo の時間割へ写したもの</summary>
    Public Function CopyTo(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As JD_JIKANWARI_ASA
        ' All fields are value types or strings, so the clone is independent. YobiNm and
        ' JikanwariNm are copied along with the fifteen slots.
        Dim c As JD_JIKANWARI_ASA = DirectCast(MemberwiseClone(), JD_JIKANWARI_ASA)
        c.Nen = prmNen
        c.RenNo = prmRenNo
        Return c
    End Function
End Class

Public Class LIST_JD_JIKANWARI_ASA
    Public Property LIST As New List(Of JD_JIKANWARI_ASA)

    ''' <summary>空の一覧 (LIST を後から入れる)</summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        For Each dr As DataRow In prmDB.Fill("SELECT * FROM M_JIKANWARI_ASA WHERE TeacherId = ? AND Nendo = ? ORDER BY Nen, RenNo", prmTeacherId, ComShare.GL.G_Nendo).Rows
            ' JikanwariNm is not loaded here and stays empty until filled.
            Dim a As New JD_JIKANWARI_ASA With {.Nen = CInt(dr("Nen")), .RenNo = CInt(dr("RenNo")), .YobiNm = CStr(dr("YobiNm"))}
            ' GetValues yields the five weekdays, and with slots 1-3 this reads all 15 columns by
            ' the same names as the properties, for example Thurs with 3 reading Thurs3.
            For Each d As WeekDayKbn In [Enum].GetValues(GetType(WeekDayKbn))
                For no As Integer = 1 To 3
                    a.SetSeqNo(d, no, CInt(dr(d.ToString() & no)))
                Next
            Next
            LIST.Add(a)
        Next
    End Sub

    ''' <summary>番号 prmRenNo の時間割の朝の時間。無ければ Nothing。</summary>
    Public Function FindData(ByVal prmRenNo As Integer) As JD_JIKANWARI_ASA
        ' Only RenNo is matched. With the same number in two grades, the lower grade's row wins,
        ' because the list is in Nen, RenNo order.
        Return LIST.Find(Function(x) x.RenNo = prmRenNo)
    End Function

    ''' <summary>prmTeacherId の今年度の朝の時間を G_DB (接続済み) に書き直す。</summary>
    Public Sub Save(ByVal prmTeacherId As String)
        ' Delete-then-insert, so LIST must hold every row to keep.
        ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_JIKANWARI_ASA WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
        For Each a As JD_JIKANWARI_ASA In LIST
            ' Twenty placeholders: teacher, year, grade, number, YobiNm and then the 15 slots in
            ' the same Mon1 to Fri3 order as the column list.
            ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_JIKANWARI_ASA (TeacherId, Nendo, Nen, RenNo, YobiNm, Mon1, Mon2, Mon3, Tue1, Tue2, Tue3, Wed1, Wed2, Wed3," &
                                        " Thurs1, Thurs2, Thurs3, Fri1, Fri2, Fri3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False,
                                        prmTeacherId, ComShare.GL.G_Nendo, a.Nen, a.RenNo, a.YobiNm, a.Mon1, a.Mon2, a.Mon3, a.Tue1, a.Tue2, a.Tue3,
                                        a.Wed1, a.Wed2, a.Wed3, a.Thurs1, a.Thurs2, a.Thurs3, a.Fri1, a.Fri2, a.Fri3)
        Next
    End Sub
End Class
