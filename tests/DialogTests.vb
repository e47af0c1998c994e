Imports Xunit
Imports PRJ_Syuuan

''' <summary>The dialogs of the weekly plan editor and of the hours screen a teacher opens from it.</summary>
Public Class DialogTests

    <Fact>
    Public Sub SchoolStandardGoesToTheTeachersSubjectMatchedByName()
        ' T001 has こくご under SubjectSeqNo 101 and 算数 under 3, while ZENKO's standards sit under
        ' SubjectSeqNo 1 (120) and 3 (100). After the dialog names row 1 国語, the list shows 国語 120
        ' 算数 100 and subject 101 is renamed to 国語.
        Using db As New TestDb
            Dim fx = db.Fix()
            db.Exec("INSERT INTO M_SUBJECT (TeacherId, Nendo, Nen, SubjectSeqNo, SubjectCd, SubjectNm, BaseFlg, Sort) VALUES " &
                    "('T001', 2026, 1, 101, 1, 'こくご', 0, 1), ('T001', 2026, 1, 3, 3, '算数', 1, 2)")
            db.Exec("INSERT INTO M_JISUU (TeacherId, Nendo, Nen, SubjectSeqNo, Default1, Default2) VALUES ('ZENKO', 2026, 1, 1, 120, 1), ('ZENKO', 2026, 1, 3, 100, 2)")
            ComShare.GL.G_Nen = 1
            ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "T001")
            ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
            Dim got As String = Nothing
            ' These properties are set as the weekly plan menu sets them before showing the hours
            ' screen.
            Using f As New F_TukiJisu With {.起動モード = F_TukiJisu.Enum起動モード.週案から, .P_FX = fx, .MenuNo = ComShare.CS.clsCst.メニューNO.週案,
                                            .C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "T001"), .C_CL = New ComClass.CL}
                f.C_CL.LoadData("T001", "C0101", ComShare.CS.clsCst.メニューNO.週案)
                ' The handlers are queued before btnZenko is clicked, because the click opens
                ' modal forms and does not return until they close.
                AddHandler f.Shown, Sub()
                                        ' The first form is answered Yes. Only then is the handler
                                        ' for the next form queued, so the second handler goes to
                                        ' the dialog that follows the confirmation and not to the
                                        ' confirmation itself.
                                        Ui.OnNextForm(Sub(m)
                                                          m.DialogResult = DialogResult.Yes
                                                          Ui.OnNextForm(Sub(d)
                                                                            ' This types 国語 into row 1, column 0 of sprGakutan
                                                                            ' before OK.
                                                                            Type(d, "sprGakutan", 1, 0, "国語")
                                                                            Ui.Click(Ui.Find(Of Control)(d, "btnOK"))
                                                                        End Sub)
                                                      End Sub)
                                        Ui.Click(Ui.Find(Of Control)(f, "btnZenko"))
                                        Dim s = Ui.Find(Of ComSpread.ComSpread)(f, "sprJisuList").ActiveSheet
                                        ' Columns 0 and 2 of the first two rows are read, giving
                                        ' "国語 120 算数 100" when the standards land on the right
                                        ' subjects.
                                        got = String.Join(" ", s.Cells(0, 0).Text, s.Cells(0, 2).Text, s.Cells(1, 0).Text, s.Cells(1, 2).Text)
                                        f.Close()
                                    End Sub
                f.ShowDialog()
            End Using
            ' The test reconnects before the Rows query and the assertions, which run only after
            ' the form has closed.
            ComDB.DBGlobal.G_DB.Connect()
            Assert.Equal("国語 120 算数 100", got)
            Assert.Equal("国語", Rows("SELECT SubjectNm FROM M_SUBJECT WHERE TeacherId = 'T001' AND SubjectSeqNo = 101"))
        End Using
    End Sub

    ''' <summary>Opens the weekly plan editor for T001 on Wednesday 2026/5/13 (as EditorTests does), runs prmAct once it is shown, then メニューに戻る. It runs as the start runs it (Application.Run), so that hiding it for a settings screen does not end it.</summary>
    Private Shared Sub Editor(db As TestDb, prmAct As Action(Of F_Syuuan), Optional teacher As String = "T001")
        db.Fix()
        Using f As F_Syuuan = Ui.Syuuan(teacher, #5/13/2026#)
            ' BeginInvoke posts prmAct to the message loop started by Application.Run, so it runs
            ' after the Shown handler has returned instead of inside it.
            AddHandler f.Shown, Sub() f.BeginInvoke(Sub()
                                                        prmAct(f)
                                                        ' prmAct may already have hidden or closed the
                                                        ' editor. Only a visible editor is closed through
                                                        ' btnClose, and closing it ends Application.Run.
                                                        If f.Visible Then Ui.Click(Ui.Find(Of Control)(f, "btnClose"))
                                                    End Sub)
            Application.Run(f)
        End Using
        ' The test reconnects here because every caller queries the database after Editor returns.
        ComDB.DBGlobal.G_DB.Connect()
    End Sub

    ''' <summary>Clicks prmButton of the editor; the dialog it opens gets prmAct, then its OK.</summary>
    Private Shared Sub Dialog(f As Form, prmButton As String, prmAct As Action(Of Form))
        ' The handler is queued before the click, since the click opens the dialog modally. The
        ' dialog gets prmAct and then its OK.
        Ui.OnNextForm(Sub(d)
                          prmAct(d)
                          Ui.Click(Ui.Find(Of Control)(d, "btnOK"))
                      End Sub)
        Ui.Click(Ui.Find(Of Control)(f, prmButton))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheChosenDaysOnly()
        Using db As New TestDb
            ' Monday and Tuesday get a lesson, then the clear dialog has only 月 ticked. Monday is
            ' emptied and Tuesday is kept.
            Editor(db, Sub(f)
                           Enter(f, "cmbGetuT1_1", "国語")
                           Enter(f, "cmbKaT1_1", "算数")
                           Dialog(f, "btnSyuuanClear", Sub(d)
                                                           For Each c In {"chkKa", "chkSui", "chkMoku", "chkKin", "chkDo", "chkNiti"}
                                                               Ui.Find(Of CheckBox)(d, c).Checked = False
                                                           Next
                                                           Ui.Find(Of CheckBox)(d, "chkGetu").Checked = True
                                                           ' The answer is set before Dialog clicks OK, so the
                                                           ' confirmation raised by OK is answered Yes.
                                                           Ui.AnswerMessage(DialogResult.Yes)
                                                       End Sub)
                           ' The leading space is the emptied Monday box joined with Tuesday's 算数.
                           Assert.Equal(" 算数", Text(f, "cmbGetuT1_1", "cmbKaT1_1"))
                       End Sub)
            ' Only Tuesday 2026/05/12 still has a D_SYUUAN row, so the clear also removed Monday's
            ' stored row.
            Assert.Equal("20260512", Rows("SELECT YmdDate FROM D_SYUUAN"))
        End Using
    End Sub

    <Fact>
    Public Sub MemoOfANewWeekIsShownAndSaved()
        Using db As New TestDb
            Editor(db, Sub(f)
                           ' The memo typed into the memo dialog shows in the editor's txtMemo and
                           ' is saved as YMemo for the week whose Monday is 20260511.
                           Dialog(f, "btnMemo", Sub(d) Ui.Find(Of Control)(d, "txtMemoYotei").Text = "持ち物")
                           Assert.Equal("持ち物", Text(f, "txtMemo"))
                       End Sub)
            Assert.Equal("持ち物", Rows("SELECT YMemo FROM M_SYUUAN_SAVE WHERE Monday = '20260511'"))
        End Using
    End Sub

    <Fact>
    Public Sub TimetableIsLoadedIntoTheShownWeek()
        Using db As New TestDb
            db.Exec("INSERT INTO M_JIKANWARI_NAME (TeacherId, Nendo, Nen, RenNo, Name) VALUES ('T001', 2026, 1, 26, '前期')")
            ' Timetable 26 puts SubjectSeqNo 1 at weekday 1 period 1 and SubjectSeqNo 3 at weekday
            ' 2 period 3. These become Monday 国語 in cmbGetuT1_1 and Tuesday 算数 in cmbKaT3_1.
            db.Exec("INSERT INTO M_JIKANWARI (TeacherId, Nendo, Nen, RenNo, Weekday, Time, SubjectSeqNo) VALUES ('T001', 2026, 1, 26, 1, 1, 1), ('T001', 2026, 1, 26, 2, 3, 3)")
            Editor(db, Sub(f)
                           Dialog(f, "btnJikanwariSet", Sub(d) Ui.AnswerMessage(DialogResult.Yes))
                           Assert.Equal("国語 算数", Text(f, "cmbGetuT1_1", "cmbKaT3_1"))
                       End Sub)
            ' Loading writes one row for each filled day, dated Monday 20260511 and Tuesday
            ' 20260512.
            Assert.Equal("20260511 20260512", Rows("SELECT YmdDate FROM D_SYUUAN ORDER BY YmdDate"))
        End Using
    End Sub

    <Fact>
    Public Sub PlanOfTheChosenDaysIsPastedIntoTheActual()
        Using db As New TestDb
            Editor(db, Sub(f)
                           ' The plan is entered first. Switching to 実施 shows the paste button,
                           ' and pasting 月 copies both the subject and the comment.
                           Enter(f, "cmbGetuT1_1", "国語")
                           Enter(f, "txtGetuT1", "ひらがな")
                           Ui.Find(Of RadioButton)(f, "rdbResult").Checked = True
                           Assert.True(Ui.Find(Of Control)(f, "btnPlanPaste").Visible)
                           Dialog(f, "btnPlanPaste", Sub(d) Ui.Find(Of CheckBox)(d, "chkGetu").Checked = True)
                           Assert.Equal("国語 ひらがな", Text(f, "cmbGetuT1_1", "txtGetuT1"))
                       End Sub)
            ' After the paste the plan row (YojitsuKbn 0) and the actual row (1) both exist.
            Assert.Equal("0 1", Rows("SELECT YojitsuKbn FROM D_SYUUAN ORDER BY YojitsuKbn"))
        End Using
    End Sub

    <Fact>
    Public Sub PreviousWeekAndHoursWindowsFollowTheEditor()
        Using db As New TestDb
            Editor(db, Sub(f)
                           Enter(f, "cmbGetuT1_1", "国語")
                           ' The hours window is opened before the second 国語 is entered. The row
                           ' reads 2 2 2 straight away, so the window follows new entries.
                           Ui.Click(Ui.Find(Of Control)(f, "btnCallJisuu"))
                           Enter(f, "cmbKaT2_1", "国語")
                           Assert.Equal("国語 2 2 2", Ui.HoursRow(f))
                           Ui.Click(Ui.Find(Of Control)(f, "btnNextWeek"))
                           Ui.Click(Ui.Find(Of Control)(f, "btnBeforeRefer"))
                           ' Single also checks that exactly one history window is open.
                           Dim history = Application.OpenForms.OfType(Of F_SyuuanHistory).Single()
                           Dim grid = Ui.Find(Of DataGridView)(history, "grdHistory")
                           ' Column 1 of the history grid is Monday 5/11 of the previous week, and
                           ' its row 2 holds the 国語 entered there.
                           Assert.Equal("5/11 (月) 国語", grid.Columns(1).HeaderText & " " & grid.Rows(2).Cells(1).Value.ToString())
                           ' On the empty next week the first count drops to 0, while the other
                           ' two stay at 2.
                           Assert.Equal("国語 0 2 2", Ui.HoursRow(f))
                       End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EventsWrittenInTheEventsFormShowInTheEventsRow()
        Using db As New TestDb
            Editor(db, Sub(f)
                           ' The events dialog is a grid with one row per day from Monday. Row 0,
                           ' column 1 is Monday's event text; row 2, column 2 is Wednesday's
                           ' check.
                           Ui.OnNextForm(Sub(d)
                                             Dim grid = Ui.Find(Of DataGridView)(d, "grdYotei")
                                             grid.Rows(0).Cells(1).Value = "遠足"
                                             grid.Rows(2).Cells(2).Value = True
                                             Ui.Find(Of Button)(d, "btnOK").PerformClick()
                                         End Sub)
                           Ui.Click(Ui.Find(Of Control)(f, "btnEventPlan"))
                           ' Monday's event shows in txtGetuE, and Wednesday's ticked cell shows
                           ' as a checked chkSui.
                           Assert.Equal("遠足 True", Text(f, "txtGetuE") & " " & Ui.Find(Of CheckBox)(f, "chkSui").Checked.ToString())
                       End Sub)
            Assert.Equal("遠足", Rows("SELECT Yotei FROM M_YOTEI WHERE YmdDate = '20260511'"))
        End Using
    End Sub

    <Fact>
    Public Sub TermSettingsOpenFromTheEditorAndTheWeeksAreReadAgain()
        Using db As New TestDb
            Dim mode As String = Nothing
            Editor(db, Sub(f)
                           ' The mode is copied into a local inside the handler and asserted after
                           ' Editor returns.
                           Ui.OnNextForm(Sub(d)
                                             mode = DirectCast(d, F_Gakki).起動モード.ToString()
                                             Ui.Click(Ui.Find(Of Control)(d, "btnClose"))
                                         End Sub)
                           Ui.Click(Ui.Find(Of Control)(f, "btnGakkiSet"))
                           ' After the terms screen closes the editor is visible again, and its
                           ' week list is read again, still on 第6週 5/11～5/17.
                           Assert.True(f.Visible)
                           Assert.Equal("第6週 5/11～5/17", Ui.Find(Of ComboBox)(f, "cmbWeek").Text)
                       End Sub)
            Assert.Equal("週案から", mode)
        End Using
    End Sub

    <Fact>
    Public Sub ClassPlanIsLoadedIntoAPupilsEmptyPeriods()
        Using db As New TestDb
            ' T002's class C0201 has 算数 たし算 on Monday period 1, stored with an empty JidoId, which
            ' is the class-wide plan.
            db.Exec("INSERT INTO D_SYUUAN (TeacherId, Nendo, ClassId, JidoId, YmdDate, Time, YojitsuKbn, ModuleNo, SubjectCd, SubjectSeqNo, Minutes, Comment) VALUES " &
                    "('T002', 2026, 'C0201', '', '20260511', 1, 0, 0, 3, 3, 45, 'たし算')")
            Editor(db, Sub(f)
                           ' Choosing the first pupil and then loading the class plan fills that
                           ' pupil's empty Monday period 1. The load is saved as a row with JidoId
                           ' J001.
                           Ui.Find(Of ComboBox)(f, "cmbJido").SelectedIndex = 1
                           ' The answer is queued before the click whose confirmation it answers.
                           Ui.AnswerMessage(DialogResult.Yes)
                           Ui.Click(Ui.Find(Of Control)(f, "btnLoadClass"))
                           Assert.Equal("算数 たし算", Text(f, "cmbGetuT1_1", "txtGetuT1"))
                       End Sub, "T002")
            Assert.Equal("J001", Rows("SELECT JidoId FROM D_SYUUAN WHERE JidoId <> ''"))
        End Using
    End Sub

End Class
