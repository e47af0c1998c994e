Imports Xunit
Imports PRJ_Syuuan

Public Class ZenkoTests

    ''' <summary>
    ''' With grades 4 and 5 left out, the label is expected to name exactly those two. With all six
    ''' grades present, it stays empty.
    ''' </summary>
    <Theory>
    <InlineData("1,2,3,6", "４年生、５年生の時間割が設定されていません。")>
    <InlineData("1,2,3,4,5,6", "")>
    Public Sub HubNamesTheGradesWithoutATimetable(grades As String, expected As String)
        Using db As New TestDb
            ' One timetable name row, with RenNo 1, for each listed grade.
            For Each nen In grades.Split(","c)
                db.Exec("INSERT INTO M_JIKANWARI_NAME (TeacherId, Nendo, Nen, RenNo, Name) VALUES ('ZENKO', 2026, ?, 1, '通常')", CInt(nen))
            Next
            db.Fix()
            ' TestDb set T001, but the screen and its data here are for ZENKO.
            ComShare.GL.G_TeacherId = "ZENKO"
            Dim label As String = Nothing
            Using f As New F_ZenkoSyuuan With {.C_TCN = New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO"), .C_CL = New ComClass.CL}
                f.C_CL.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
                ' The label is read once the form is up; then Close ends ShowDialog.
                AddHandler f.Shown, Sub()
                                        label = Ui.Find(Of Label)(f, "lblJikanwari").Text
                                        f.Close()
                                    End Sub
                f.ShowDialog()
            End Using
            Assert.Equal(expected, label)
        End Using
    End Sub

    ''' <summary>Runs the school-wide account's initial setup as the start does for ZENKO, prmAct on its first step; G_DB is open again after it.</summary>
    Private Shared Function Setup(db As TestDb, prmAct As Action(Of Form)) As Boolean
        db.Fix()
        ComShare.GL.G_TeacherId = "ZENKO"
        ComShare.GL.G_ClassId = ""
        ComShare.GL.G_Nen = -1
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "ZENKO")
        ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
        Dim cl As New ComClass.CL
        cl.LoadData("ZENKO", "", ComShare.CS.clsCst.メニューNO.全校学習活動)
        ' RunZenkoSetup shows its steps modally and returns only when they finish, so prmAct has
        ' to be armed before the call.
        Ui.OnNextForm(prmAct)
        Setup = Program.RunZenkoSetup(New ComTeacher.TCN(ComDB.DBGlobal.G_DB, "ZENKO"), cl)
        ComDB.DBGlobal.G_DB.Connect()
    End Function

    <Fact>
    Public Sub StartRunsTheSetupStepsForwardAndBackUntilTheHoursAreSaved()
        Using db As New TestDb
            Dim clicks As String() = {"btnNext", "btnBack", "btnNext", "btnNext", "btnNext"}
            Dim steps As New List(Of String)
            Dim act As Action(Of Form) = Nothing
            ' Each call records the step form, re-arms itself for the next form while clicks
            ' remain, and then clicks. The five clicks walk F_Gakki, F_WeekPlan, back to F_Gakki,
            ' then F_WeekPlan and F_TukiJisu, whose Next ends the setup.
            act = Sub(f)
                      steps.Add(f.GetType().Name)
                      If steps.Count < clicks.Length Then Ui.OnNextForm(act)
                      Ui.Click(Ui.Find(Of Control)(f, clicks(steps.Count - 1)))
                  End Sub
            Assert.True(Setup(db, act))
            Assert.Equal({"F_Gakki", "F_WeekPlan", "F_Gakki", "F_WeekPlan", "F_TukiJisu"}, steps)
            ' The completed setup is expected to leave KanryoFlg 1 in ZENKO's M_PERIOD row.
            Assert.Equal(1L, ComDB.DBGlobal.G_DB.Fill("SELECT KanryoFlg FROM M_PERIOD WHERE TeacherId = 'ZENKO'").Rows(0)(0))
        End Using
    End Sub

    ''' <summary>STEP3 (標準時数) of the setup has the grade combo: the hours typed for two grades are saved under them.</summary>
    <Fact>
    Public Sub SetupSavesTheHoursTypedUnderTheirGrades()
        Using db As New TestDb
            Dim act As Action(Of Form) = Nothing
            ' Each form before F_TukiJisu just re-arms the watcher and clicks Next. On F_TukiJisu
            ' nothing is re-armed, so its Next is the last click.
            act = Sub(f)
                      If TypeOf f Is F_TukiJisu Then
                          ' Row 0, column 2 is typed under the combo's starting grade. The
                          ' expected rows put this 150 into Default1 of grade 1, subject 1. The
                          ' 66, typed at row 1, column 3 after switching to grade 2, goes into
                          ' Default2 of grade 2, subject 3.
                          Ui.Type(f, "sprJisuList", 0, 2, "150")
                          Ui.Find(Of ComControl.ComHimaNenCombo)(f, "cmbJisuuNen").SelectedValue = 2
                          Ui.Type(f, "sprJisuList", 1, 3, "66")
                      Else
                          Ui.OnNextForm(act)
                      End If
                      Ui.Click(Ui.Find(Of Control)(f, "btnNext"))
                  End Sub
            Assert.True(Setup(db, act))
            ' Only rows with some hours are listed, ordered by grade.
            Assert.Equal("1 1 150 0 2 3 0 66", Rows("SELECT Nen || ' ' || SubjectSeqNo || ' ' || Default1 || ' ' || Default2 FROM M_JISUU WHERE Default1 + Default2 > 0 ORDER BY Nen"))
        End Using
    End Sub

End Class
