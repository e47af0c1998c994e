Imports Xunit
Imports PRJ_Syuuan

Public Class JisuuTests

    ''' <summary>Opens F_TukiJisu as F_ZenkoSyuuan does (or, for teacher T001, as the weekly plan does) and runs prmAct once it is shown.</summary>
    Private Shared Sub Run(db As TestDb, prmAct As Action(Of F_TukiJisu), Optional teacher As String = "ZENKO")
        ' The value returned by Fix is handed to the form as P_FX.
        Dim fx = db.Fix()
        ' "ZENKO" selects the school-wide launch mode with an empty class id. Any other teacher
        ' gets class C0101 and the weekly-plan mode.
        Dim zenko As Boolean = (teacher = "ZENKO")
        ComShare.GL.G_TeacherId = teacher
        ComShare.GL.G_ClassId = If(zenko, "", "C0101")
        ComShare.GL.G_Nen = 1
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, teacher)
        ' The teacher kind is taken from the loaded teacher info rather than being fixed.
        ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
        Using f As New F_TukiJisu With {.起動モード = If(zenko, F_TukiJisu.Enum起動モード.全校メニューから, F_TukiJisu.Enum起動モード.週案から), .P_FX = fx,
                                        .MenuNo = ComShare.CS.clsCst.メニューNO.勤務校設定, .C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, teacher), .C_CL = New ComClass.CL}
            f.C_CL.LoadData(teacher, ComShare.GL.G_ClassId, ComShare.CS.clsCst.メニューNO.全校学習活動)
            ' Unlike RunWeekPlan, nothing here closes the form. Each prmAct must end with btnClose
            ' or Close, or ShowDialog never returns.
            AddHandler f.Shown, Sub() prmAct(f)
            f.ShowDialog()
        End Using
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    ''' <summary>The texts of cells (row, col pairs) of a grid and of labels, joined by spaces.</summary>
    Private Shared Function Texts(f As Form, grid As String, cells As Integer(), ParamArray labels As String()) As String
        Dim s = Ui.Find(Of ComSpread.ComSpread)(f, grid).ActiveSheet
        ' cells is a flat list of row, column pairs; {0, 14, 0, 15} reads (0, 14) and (0, 15).
        ' Cell texts come first, then the label texts.
        Return String.Join(" ", Enumerable.Range(0, cells.Length \ 2).Select(Function(i) s.Cells(cells(2 * i), cells(2 * i + 1)).Text).
                                Concat(labels.Select(Function(n) Ui.Find(Of Label)(f, n).Text)))
    End Function

    Private Shared Function Rows(sql As String) As String
        ' Columns are joined by spaces and rows by "; ", giving strings such as "1 1 100 0 30".
        Return String.Join("; ", ComDB.DBGlobal.G_DB.Fill(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    <Fact>
    Public Sub EditsAreTotalledKeptPerGradeAndSavedOnClose()
        Using db As New TestDb
            Dim got As New List(Of String)
            Run(db, Sub(f)
                        Type(f, "sprJisuList", 0, 2, "100")        ' 1年 国語 1学期
                        Type(f, "sprJisuList", 1, 3, "40")         ' 1年 算数 2学期
                        Type(f, "sprMonthJisuList", 0, 2, "30")    ' 1年 国語 4月
                        ' Row 0 column 5 shows 100 from the single 国語 entry, and lblTotal4 shows
                        ' 140 = 100 + 40 across subjects and terms.
                        got.Add(Texts(f, "sprJisuList", {0, 5}, "lblTotal1", "lblTotal4"))
                        ' The expected values are differences: -70 = 30 − 100 for 国語 and -110 = 30
                        ' − 140 overall.
                        got.Add(Texts(f, "sprMonthJisuList", {0, 14, 0, 15}, "lblMTotal1", "lblMTotal14"))
                        Dim nen = Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbJisuuNen")
                        nen.SelectedValue = 2
                        ' Grade 2 shows 国語 with 0 and a total of 0, so grade 1's entries do not
                        ' carry over.
                        got.Add(Texts(f, "sprJisuList", {0, 0, 0, 2}, "lblTotal4"))
                        Type(f, "sprJisuList", 0, 2, "90")         ' 2年 国語 1学期
                        nen.SelectedValue = 1
                        ' Back in grade 1, 100, 40 and 140 are still there, so each grade's edits
                        ' are kept while switching.
                        got.Add(Texts(f, "sprJisuList", {0, 2, 1, 3}, "lblTotal4"))
                        Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                    End Sub)
            Assert.Equal({"100 100 140", "100 -70 30 -110", "国語 0 0", "100 40 140"}, got)
            ' Grid row 1 is SubjectSeqNo 3. Term columns 2 and 3 map to Default1 and Default2, and
            ' month column 2 maps to Tuki1. The sum filter drops untouched rows.
            Assert.Equal("1 1 100 0 30; 1 3 0 40 0; 2 1 90 0 0",
                         Rows("SELECT Nen, SubjectSeqNo, Default1, Default2, Tuki1 FROM M_JISUU WHERE TeacherId = 'ZENKO' AND Nendo = 2026 AND Default1 + Default2 + Tuki1 > 0 ORDER BY Nen, SubjectSeqNo"))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheChosenTermOnly()
        Using db As New TestDb
            Dim got As String = Nothing
            Run(db, Sub(f)
                        Type(f, "sprJisuList", 0, 2, "100")
                        Type(f, "sprJisuList", 0, 3, "80")
                        Ui.OnNextForm(Sub(d)
                                          ' Gakki3_2 is chosen and the Yes answer is set up before
                                          ' OK, so only the second term is emptied.
                                          Ui.Find(Of RadioButton)(d, "Gakki3_2").Checked = True
                                          Ui.AnswerMessage(DialogResult.Yes)
                                          Ui.Click(Ui.Find(Of Control)(d, "btnOk"))
                                      End Sub)
                        Ui.Click(Ui.Find(Of Control)(f, "btnClear"))
                        got = Texts(f, "sprJisuList", {0, 2, 0, 3, 0, 5}, "lblTotal2", "lblTotal4")
                        f.Close()
                    End Sub)
            ' 100 stays in term 1 and the term 2 cell shows 0, so lblTotal2 is 0 and the totals
            ' drop from 180 to 100.
            Assert.Equal("100 0 100 0 100", got)
        End Using
    End Sub

    <Fact>
    Public Sub AClassTeacherLoadsTheSchoolWideStandardOfHisGrade()
        Using db As New TestDb
            ' The grade 2 row is all 1s, so loading the wrong grade would show up in the result.
            db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Default2, Default3, Tuki1) VALUES " &
                    "('ZENKO', 2026, 1, 1, 120, 110, 76, 30), ('ZENKO', 2026, 2, 1, 1, 1, 1, 1)")
            Dim got As String = Nothing
            Run(db, Sub(f)
                        Assert.True(Ui.Find(Of Control)(f, "btnZenko").Visible)
                        Ui.AnswerMessage(DialogResult.Yes)
                        ' As T001, G_Nen is 1, so btnZenko copies the ZENKO grade 1 row after the
                        ' confirmation is answered Yes.
                        Ui.Click(Ui.Find(Of Control)(f, "btnZenko"))
                        got = Texts(f, "sprJisuList", {0, 2, 0, 3, 0, 4, 0, 5}) & " / " & Texts(f, "sprMonthJisuList", {0, 2})
                        f.Close()
                    End Sub, "T001")
            ' 306 = 120 + 110 + 76, and 30 comes from Tuki1 into the month grid.
            Assert.Equal("120 110 76 306 / 30", got)
        End Using
    End Sub

    <Fact>
    Public Sub PrintTableSumsSubSubjectsAndTheBlockAboveEachTotalRow()
        Using db As New TestDb
            db.Fix()
            ' 国語 (基本科目 1) の子科目 話す・書く、算数 (基本科目 3)、計
            db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, BaseFlg, KeiHyojiFlg, ParentSeqNo, Sort) VALUES " &
                    "('T001', 2026, 1, 101, 1, '国語', 1, 0, 0, 1), ('T001', 2026, 1, 102, 0, '話す', 0, 0, 101, 2), ('T001', 2026, 1, 103, 0, '書く', 0, 0, 101, 3), " &
                    "('T001', 2026, 1, 104, 3, '算数', 1, 0, 0, 4), ('T001', 2026, 1, 105, 0, '計', 0, 1, 0, 5)")
            db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Tuki12) VALUES ('T001', 2026, 1, 102, 10, 1), ('T001', 2026, 1, 103, 5, 2), ('T001', 2026, 1, 3, 7, 4)")
            Dim cl As New ComClass.CL
            cl.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案時数表)
            Dim d = cl.L_JD_JISUU.標準時数表作成(cl, 1)
            ' Keys 1 and 3 are the SubjectCd of 国語 and 算数, and 105 is the SeqNo of 計. Children 話す
            ' and 書く give 国語 15 = 10 + 5 and 3 = 1 + 2. 計 and key 0 give 22 = 15 + 7 and 7 = 3 +
            ' 4.
            Assert.Equal("15/3 7/4 22/7 22/7", String.Join(" ", {1, 3, 105, 0}.Select(Function(k) d(k).Default1.ToString() & "/" & d(k).Tuki12.ToString())))
        End Using
    End Sub

    <Fact>
    Public Sub ExcelOutputHoldsTheHoursEntered()
        Using db As New TestDb
            Dim path As String = IO.Path.ChangeExtension(db.Path, ".xlsx")
            Run(db, Sub(f)
                        Type(f, "sprJisuList", 1, 2, "50")         ' 1年 算数 1学期
                        Type(f, "sprMonthJisuList", 1, 3, "12")    ' 1年 算数 5月
                        Ui.OnNextForm(Sub(w)
                                          ' The file-dialog callback is set up inside the first
                                          ' dialog's callback, before its OK opens the save, and
                                          ' it also answers the message with OK.
                                          Ui.OnNextForm(Sub(fd)
                                                            Ui.AnswerMessage(DialogResult.OK)
                                                            Ui.AnswerFileDialog(fd, path)
                                                        End Sub)
                                          Ui.Click(Ui.Find(Of Control)(w, "btnOK"))
                                      End Sub)
                        Ui.Click(Ui.Find(Of Control)(f, "btnExcel"))
                        f.Close()
                    End Sub)
            Try
                Using p As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(path))
                    Assert.Equal({"1年標準時数（設定）", "1年標準時数（初期値）"}, p.Workbook.Worksheets.Select(Function(w) w.Name))
                    Dim ws = p.Workbook.Worksheets(1)
                    ' E1 holds the grade. H4 is April at 0 and I4 is May at 12. Row 44 totals the
                    ' same figures.
                    Assert.Equal("1 年 / 教科 1学期 年間 4月 / 算数 50 50 0 12 / 総時数 50 50 12",
                                 String.Join(" / ", {"E1", "B2 D2 G2 H2", "B4 D4 G4 H4 I4", "B44 D44 G44 I44"}.Select(Function(a) String.Join(" ", a.Split(" "c).Select(Function(c) ws.Cells(c).Text)))))
                    ' 初期値: 固定マスタの 1年 算数 136 時間
                    Assert.Equal("算数 136", p.Workbook.Worksheets(2).Cells("B4").Text & " " & p.Workbook.Worksheets(2).Cells("F4").Text)
                End Using
            Finally
                ' The workbook is deleted even when an assertion fails.
                IO.File.Delete(path)
            End Try
        End Using
    End Sub

End Class
