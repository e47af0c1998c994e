Namespace Global.ComTeacher

    ''' <summary>
    ''' 年度の学期 (M_PERIOD)。日付は yyyyMMdd。
    ''' </summary>
    Public Class TC_PERIOD
        Public Property TeacherId As String = String.Empty
        ''' <summary>
        ''' The -1 default marks a period not read from M_PERIOD; the loader always sets Nendo.
        ''' </summary>
        Public Property Nendo As Integer = -1
        ''' <summary>1:三学期制 2:二学期制</summary>
        Public Property Gakisei As Integer = 1
        ''' <summary>
        ''' Dates are fixed-width yyyyMMdd strings, which LIST_TC_PERIOD_WEEK parses and also
        ''' compares as strings.
        ''' </summary>
        Public Property Period1F As String = String.Empty
        Public Property Period1T As String = String.Empty
        Public Property Period2F As String = String.Empty
        Public Property Period2T As String = String.Empty
        Public Property Period3F As String = String.Empty
        Public Property Period3T As String = String.Empty
        ''' <summary>学期制の一覧に無い学期の期間 (Gakisei 0 のときだけ読む。ここでは空)</summary>
        Public Property Period4F As String = String.Empty
        Public Property Period4T As String = String.Empty
        Public Property JidoSyuuan As Integer = 0
        Public Property KanryoFlg As Integer = 0
    End Class

    Public Class LIST_TC_PERIOD
        Public Property LIST As New List(Of TC_PERIOD)

        ''' <summary>この先生の学期 (一覧の先頭)</summary>
        Public Function FindData() As TC_PERIOD
            ' LIST(0) cannot fail, because the constructor always leaves at least one period.
            Return LIST(0)
        End Function

        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
            ' Only the first three terms and the flags are read; Period4F and Period4T keep their
            ' empty defaults.
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_PERIOD WHERE TeacherId = ? AND Nendo = ?", prmTeacherId, ComShare.GL.G_Nendo)
                For Each dr As DataRow In dt.Rows
                    LIST.Add(New TC_PERIOD With {
                        .TeacherId = prmTeacherId, .Nendo = CInt(dr("Nendo")), .Gakisei = CInt(dr("Gakisei")),
                        .Period1F = CStr(dr("Period1F")), .Period1T = CStr(dr("Period1T")),
                        .Period2F = CStr(dr("Period2F")), .Period2T = CStr(dr("Period2T")),
                        .Period3F = CStr(dr("Period3F")), .Period3T = CStr(dr("Period3T")),
                        .JidoSyuuan = CInt(dr("JidoSyuuan")), .KanryoFlg = CInt(dr("KanryoFlg"))})
                Next
            End Using
            ' 学期がまだ設定されていなければ、年度の標準の三学期 (保存はしない)
            If LIST.Count = 0 Then
                ' The third term falls in the next calendar year, so it uses G_Nendo + 1.
                Dim y As String = ComShare.GL.G_Nendo.ToString(), y1 As String = (ComShare.GL.G_Nendo + 1).ToString()
                LIST.Add(New TC_PERIOD With {.TeacherId = prmTeacherId, .Nendo = ComShare.GL.G_Nendo, .Gakisei = 1,
                                             .Period1F = y & "0406", .Period1T = y & "0720", .Period2F = y & "0901",
                                             .Period2T = y & "1224", .Period3F = y1 & "0108", .Period3T = y1 & "0324"})
            End If
        End Sub

        ''' <summary>学期を G_DB (接続済み) に書く (有れば更新、無ければ追加)。</summary>
        Public Sub updateM_PERIOD(ByVal prmData As TC_PERIOD)
            With prmData
                ' INSERT OR REPLACE deletes any row that clashes on a unique key and inserts this
                ' one, so every listed column is rewritten from prmData; the Period4 fields are
                ' not written.
                ComDB.DBGlobal.G_DB.Execute("INSERT OR REPLACE INTO M_PERIOD (TeacherId, Nendo, Gakisei, Period1F, Period1T, Period2F, Period2T, Period3F, Period3T, JidoSyuuan, KanryoFlg)" &
                                            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False,
                                            .TeacherId, .Nendo, .Gakisei, .Period1F, .Period1T, .Period2F, .Period2T, .Period3F, .Period3T, .JidoSyuuan, .KanryoFlg)
            End With
        End Sub
    End Class

    ''' <summary>
    ''' 学期の中の一週 (M_PERIOD_WEEK)。WeekF-WeekT は yyyyMMdd。
    ''' </summary>
    Public Class TC_PERIOD_WEEK
        Public Property Week As Integer = -1
        Public Property Gaki As Integer = -1
        Public Property WeekF As String = String.Empty
        Public Property WeekT As String = String.Empty

        ''' <summary>その週の月曜日 (yyyyMMdd)</summary>
        Public ReadOnly Property Monday As String
            Get
                ' Monday is the week's first day here, and the date is parsed from WeekF.
                Dim d As Date = ComShare.clsUtil.StringToDate(WeekF, "yyyyMMdd")
                ' DayOfWeek runs from Sunday 0 to Saturday 6, so (d + 6) Mod 7 is the number of
                ' days since Monday. Example: Wednesday gives 2 and Sunday gives 6.
                Return d.AddDays(-((CInt(d.DayOfWeek) + 6) Mod 7)).ToString("yyyyMMdd")
            End Get
        End Property

        ''' <summary>例: 第3週 4/20～4/26</summary>
        Public Overrides Function ToString() As String
            ' M/d prints without leading zeros, for example 4/8.
            Return "第" & Week.ToString() & "週 " & ComShare.clsUtil.StringToDate(WeekF, "yyyyMMdd").ToString("M/d") & "～" &
                   ComShare.clsUtil.StringToDate(WeekT, "yyyyMMdd").ToString("M/d")
        End Function
    End Class

    Public Class LIST_TC_PERIOD_WEEK
        Public Property LIST As New List(Of TC_PERIOD_WEEK)

        ''' <summary>空の一覧 (SetWeeks で作る)</summary>
        Public Sub New()
        End Sub

        ''' <summary>週が未保存なら、prmPeriod の学期から作る。</summary>
        Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmPeriod As TC_PERIOD)
            ' Stored weeks are loaded in week-number order, which FindData's first-match search
            ' follows.
            Using dt As DataTable = prmDB.Fill("SELECT * FROM M_PERIOD_WEEK WHERE TeacherId = ? AND Nendo = ? ORDER BY Week", prmTeacherId, ComShare.GL.G_Nendo)
                For Each dr As DataRow In dt.Rows
                    LIST.Add(New TC_PERIOD_WEEK With {.Week = CInt(dr("Week")), .Gaki = CInt(dr("Gaki")), .WeekF = CStr(dr("WeekF")), .WeekT = CStr(dr("WeekT"))})
                Next
            End Using
            ' Generated weeks exist only in memory until updateM_PERIOD_WEEK is called.
            If LIST.Count = 0 Then SetWeeks(prmPeriod)
        End Sub

        ''' <summary>
        ''' 学期ごとに、月曜から日曜までの週を学期の初日・最終日で切って並べ、年度を通して番号を振る。
        ''' 例: 学期が水曜 4/8 に始まれば、第1週は 4/8～4/12。
        ''' </summary>
        Public Sub SetWeeks(ByVal prmPeriod As TC_PERIOD)
            ' Clearing first lets SetWeeks be called again without duplicating weeks.
            LIST.Clear()
            Dim terms As String()() = {({prmPeriod.Period1F, prmPeriod.Period1T}), ({prmPeriod.Period2F, prmPeriod.Period2T}), ({prmPeriod.Period3F, prmPeriod.Period3T})}
            ' Gakisei 1 walks three terms; any other value walks only the first two.
            For gaki As Integer = 1 To If(prmPeriod.Gakisei = 1, 3, 2)
                Dim f As Date = ComShare.clsUtil.StringToDate(terms(gaki - 1)(0), "yyyyMMdd")
                Dim t As Date = ComShare.clsUtil.StringToDate(terms(gaki - 1)(1), "yyyyMMdd")
                Do While f <= t
                    ' (7 - DayOfWeek) Mod 7 is the number of days to the next Sunday. Wednesday
                    ' (3) gives 4, and a Sunday gives 0, so a term that starts on a Sunday gets a
                    ' one-day first week.
                    Dim sunday As Date = f.AddDays((7 - CInt(f.DayOfWeek)) Mod 7)
                    ' Week = Count + 1 numbers weeks across the whole year, and WeekT is cut at
                    ' the term's last day, so no week spans two terms.
                    LIST.Add(New TC_PERIOD_WEEK With {.Week = LIST.Count + 1, .Gaki = gaki, .WeekF = f.ToString("yyyyMMdd"),
                                                      .WeekT = If(sunday < t, sunday, t).ToString("yyyyMMdd")})
                    ' The next week starts the Monday after; a term whose start is after its end
                    ' adds no weeks.
                    f = sunday.AddDays(1)
                Loop
            Next
        End Sub

        ''' <summary>
        ''' 学期 prmGaki (-1 は全学期) の週で、番号 prmWeek のもの (-1 なら prmFrom から prmTo (yyyyMMdd) までの日を含むもの)。
        ''' 無ければ Week が -1 の新しい週 (prmWeekF, prmWeekT は使わない)。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmWeek As Integer, ByVal prmWeekF As String, ByVal prmWeekT As String,
                                 ByVal prmFrom As String, ByVal prmTo As String) As TC_PERIOD_WEEK
            ' Fixed-width yyyyMMdd strings compare in date order, so the test finds the first week
            ' overlapping prmFrom to prmTo. Passing the same day for both finds the week
            ' containing that day.
            Return If(LIST.Find(Function(w) (prmGaki = -1 OrElse w.Gaki = prmGaki) AndAlso
                                        If(prmWeek > -1, w.Week = prmWeek, w.WeekF <= prmTo AndAlso prmFrom <= w.WeekT)), New TC_PERIOD_WEEK)
        End Function

        ''' <summary>prmTeacherId の今年度の週を G_DB (接続済み) に書き直す。</summary>
        Public Sub updateM_PERIOD_WEEK(ByVal prmTeacherId As String)
            ' All of the year's weeks are deleted before re-inserting, so weeks removed from LIST
            ' also disappear from the table.
            ComDB.DBGlobal.G_DB.Execute("DELETE FROM M_PERIOD_WEEK WHERE TeacherId = ? AND Nendo = ?", False, prmTeacherId, ComShare.GL.G_Nendo)
            For Each w As TC_PERIOD_WEEK In LIST
                ComDB.DBGlobal.G_DB.Execute("INSERT INTO M_PERIOD_WEEK (TeacherId, Nendo, Week, Gaki, WeekF, WeekT) VALUES (?, ?, ?, ?, ?, ?)", False,
                                            prmTeacherId, ComShare.GL.G_Nendo, w.Week, w.Gaki, w.WeekF, w.WeekT)
            Next
        End Sub
    End Class

End Namespace
