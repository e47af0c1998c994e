Imports ComClass
Imports Xunit

Public Class ComClassTests

    ''' <summary>
    ''' Inserts one 45-minute D_SYUUAN lesson for teacher T001, year 2026 and class C0101. The rows
    ''' below pass yj 0 for a planned lesson and 1 for a held one, as their comments show.
    ''' </summary>
    Private Shared Sub Lesson(db As TestDb, ymd As String, time As Integer, yj As Integer, cd As Integer, seq As Integer)
        db.Exec("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, JidoId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Minutes)" &
                " VALUES ('T001', 2026, 'C0101', '', ?, ?, ?, 1, ?, ?, 45)", ymd, time, yj, cd, seq)
    End Sub

    ''' <summary>
    ''' Adds a grade-1 subject. parent gives the seq number of the parent subject, and kei 1 marks a
    ''' row that sums others, such as 教科計 below.
    ''' </summary>
    Private Shared Sub Subject(db As TestDb, seq As Integer, cd As Integer, nm As String, baseFlg As Integer, kei As Integer, parent As Integer, sort As Integer)
        db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, PrintSubNm, BaseFlg, KeiHyojiFlg, ParentSeqNo, Sort)" &
                " VALUES ('T001', 2026, 1, ?, ?, ?, ?, ?, ?, ?, ?)", seq, cd, nm, nm, baseFlg, kei, parent, sort)
    End Sub

    ''' <summary>
    ''' The expected hours below are these counts times 45. For 算数, the month is 14 × 45 = 630 and
    ''' the year is (50 + 50 + 36) × 45 = 6120.
    ''' </summary>
    Private Shared Sub Jisuu(db As TestDb, seq As Integer, d1 As Integer, d2 As Integer, d3 As Integer, may As Integer)
        db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Default2, Default3, Tuki2) VALUES ('T001', 2026, 1, ?, ?, ?, ?, ?)",
                seq, d1, d2, d3, may)
    End Sub

    <Fact>
    Public Sub HoursTableOverAWeekRange()
        Using db As New TestDb
            ' 国語 (親) に子科目 話す・書写、算数 (基本科目: 連番 20、教科コード 3)、集計行、体育
            Subject(db, 1, 1, "国語", 1, 0, 0, 1)
            Subject(db, 101, 101, "話す", 0, 0, 1, 2)
            Subject(db, 102, 102, "書写", 0, 0, 1, 3)
            Subject(db, 20, 3, "算数", 1, 0, 0, 4)
            Subject(db, 50, 0, "教科計", 0, 1, 0, 5)
            Subject(db, 9, 9, "体育", 1, 0, 0, 6)
            ' 算数's M_JISUU row and the later FindData(3) both use 3, its subject code, not its seq
            ' number 20.
            Jisuu(db, 3, 50, 50, 36, 14)
            Jisuu(db, 101, 40, 40, 20, 10)
            Jisuu(db, 102, 10, 10, 10, 3)
            Jisuu(db, 9, 40, 40, 22, 10)
            ' 範囲の前の実施
            Lesson(db, "20260420", 1, 1, 3, 3)
            Lesson(db, "20260501", 1, 1, 3, 3)
            Lesson(db, "20260506", 2, 1, 101, 101)
            ' 範囲 (5/11-5/15) の予定と実施
            Lesson(db, "20260511", 1, 0, 3, 3)
            Lesson(db, "20260512", 1, 0, 3, 3)
            Lesson(db, "20260511", 2, 0, 101, 101)
            Lesson(db, "20260512", 2, 0, 102, 102)
            Lesson(db, "20260513", 3, 0, 9, 9)
            Lesson(db, "20260511", 1, 1, 3, 3)
            Lesson(db, "20260511", 2, 1, 101, 101)
            ' 範囲の後
            Lesson(db, "20260518", 1, 0, 3, 3)

            Dim cl As New CL
            cl.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案)
            Dim period As New ComTeacher.TC_PERIOD With {.Period1F = "20260401", .Period1T = "20260731", .Period2F = "20260901", .Period2T = "20261231"}
            Dim lst As New LIST_JD_SYUUAN_PRINT(cl, 0, "20260511", "20260515", period, 1, False, 45)

            ' 国語 itself shows as a 合計 row after its two children, and the list ends with a row
            ' whose name is empty.
            Assert.Equal({"話す", "書写", "合計", "算数", "教科計", "体育", ""}, lst.LIST.Select(Function(r) r.SubjectNm).ToArray())

            Dim sansu = lst.FindData(3)
            ' Budget 90 is the two planned lessons on 5/11 and 5/12 at 45 each, and the result 45
            ' is the one held lesson on 5/11.
            Assert.Equal({90D, 45D}, {sansu.SBudget, sansu.SResult})
            ' The month total 135 is the lesson held on 5/01 plus the two planned lessons in the
            ' range. The lesson held on 5/11 is not counted again, and 4/20 falls in April.
            ' Remaining: 630 − 135 = 495.
            Assert.Equal({135D, 630D, 495D}, {sansu.MRuikei, sansu.MHyojun, sansu.MZansu})
            Assert.Equal({45D, 630D, 585D}, {sansu.RRuikei, sansu.RHyojun, sansu.RZansu})
            ' Over the first period from 4/01, the 4/20 lesson joins: 180 = 4 × 45, against 50 ×
            ' 45 = 2250.
            Assert.Equal({180D, 2250D, 2070D}, {sansu.GRuikei, sansu.GHyojun, sansu.GZansu})
            Assert.Equal({180D, 6120D, 5940D}, {sansu.NRuikei, sansu.NHyojun, sansu.NZansu})

            Dim kokugo = lst.FindKyokaGokei(1)
            Assert.Equal({90D, 45D}, {kokugo.SBudget, kokugo.SResult})
            ' 135 is 話す held on 5/06 plus the planned 話す and 書写 in the range, and 585 = (10 + 3) ×
            ' 45.
            Assert.Equal({135D, 585D, 450D}, {kokugo.MRuikei, kokugo.MHyojun, kokugo.MZansu})
            Assert.Equal({135D, 2250D, 2115D}, {kokugo.GRuikei, kokugo.GHyojun, kokugo.GZansu})

            Dim kei = lst.FindSyukei(50)
            ' The 教科計 row sums 算数 and the 国語 group above it but not 体育 below it: 180 = 90 + 90 and
            ' 1215 = 630 + 585.
            Assert.Equal({180D, 90D}, {kei.SBudget, kei.SResult})
            Assert.Equal({270D, 1215D, 945D}, {kei.MRuikei, kei.MHyojun, kei.MZansu})

            Dim total = lst.FindAllTotal()
            ' The total adds 体育's planned 5/13 lesson: 225 = 180 + 45 and 1665 = 1215 + 10 × 45.
            ' 315 / 1665 ≈ 0.189 shows as "18.9%".
            Assert.Equal({225D, 90D}, {total.SBudget, total.SResult})
            Assert.Equal({315D, 1665D, 1350D}, {total.MRuikei, total.MHyojun, total.MZansu})
            Assert.Equal("18.9%", total.MTassei)
        End Using
    End Sub

    <Fact>
    Public Sub WeekRecordIsSavedAndReadBack()
        Using db As New TestDb
            Dim lst As New LIST_JD_SYUUAN_SAVE(ComDB.DBGlobal.G_DB, "T001", LIST_JD_SYUUAN.Enum週案種別.クラス週案, "C0101")
            ' A week with no saved row gives a record with an empty TeacherId rather than Nothing,
            ' so the test fills in the keys itself.
            Dim rec = lst.FindData("20260511")
            Assert.Equal("", rec.TeacherId)
            rec.TeacherId = "T001" : rec.Nendo = 2026 : rec.ClassId = "C0101" : rec.Monday = "20260511"
            rec.YMemo = "遠足の準備" : rec.JKakunin = True : rec.YKakunin = True
            lst.SetData(rec)
            lst.insertUpdateM_SYUUAN_SAVE(rec)
            rec.JKakunin = False
            ' The second save goes to the same week, so the read-back sees JKakunin False while
            ' the memo and YKakunin keep their values.
            lst.insertUpdateM_SYUUAN_SAVE(rec)

            Dim back = New LIST_JD_SYUUAN_SAVE(ComDB.DBGlobal.G_DB, "T001", LIST_JD_SYUUAN.Enum週案種別.クラス週案, "C0101").FindData("20260511")
            Assert.Equal("遠足の準備", back.YMemo)
            ' KakuninFlg reads back as 1 with YKakunin True and JKakunin False.
            Assert.Equal(1, back.KakuninFlg)
            Assert.True(back.YKakunin)
            Assert.False(back.JKakunin)
        End Using
    End Sub

    <Fact>
    Public Sub FailedStatementRollsBackTheTransaction()
        Using db As New TestDb
            Dim g = ComDB.DBGlobal.G_DB
            g.BeginTransaction()
            Try
                g.Execute("INSERT INTO M_TEACHER (TeacherId, TeacherNm) VALUES (?, ?)", False, "T900", "新任")
                ' The repeated TeacherId is expected to fail. The Catch then rolls back, so the
                ' first insert must be gone as well and the count is 0.
                g.Execute("INSERT INTO M_TEACHER (TeacherId, TeacherNm) VALUES (?, ?)", False, "T900", "重複")
                g.Commit()
            Catch ex As Exception
                g.RollBack()
            End Try
            Assert.Equal(0, g.Fill("SELECT * FROM M_TEACHER WHERE TeacherId = ?", "T900").Rows.Count)
        End Using
    End Sub

End Class
